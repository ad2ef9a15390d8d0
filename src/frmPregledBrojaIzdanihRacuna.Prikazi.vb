' Builds a receipt-count summary for a date range. One query returns every matching receipt line
' with its discounted amount, and a loop sorts those lines into the ticked time-of-day intervals
' and, optionally, into days. A set of receipt IDs per group turns line rows into counts of
' distinct receipts, while amounts and line counts are simply added up. The sorted table feeds the
' dg1 grid, and the busy indicator stays up for the whole run.
Partial Public Class frmPregledBrojaIzdanihRacuna

    ''' <summary>
    ''' Counts the closed receipts of the chosen cost centre (0: all), days and product group (-1:
    ''' all) in the time intervals that are ticked (none ticked: the whole day), by the receipt's
    ''' time (Sat). Rows are per day when "Grupiraj po danima" is ticked and per interval when
    ''' "Grupiraj po vremenskim intervalima" is; each gives the number of receipts (brracuna), their
    ''' amount after discounts (uk) and the number of lines (BrStavaka).
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Errors from showing the busy indicator are ignored so they cannot stop the report.
        ' DoEvents lets the indicator paint before the query blocks the form.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            ' The ticked intervals, as From/To times of day and their caption.
            Dim Intervali As New List(Of Tuple(Of TimeSpan, TimeSpan, String))
            Dim Periodi()() As Object = {New Object() {chkPeriod1, dtpOd1, dtpDo1}, New Object() {chkPeriod2, dtpOd2, dtpDo2}, New Object() {chkPeriod3, dtpOd3, dtpDo3}, _
                                          New Object() {chkPeriod4, dtpOd4, dtpDo4}, New Object() {chkPeriod5, dtpOd5, dtpDo5}, New Object() {chkPeriod6, dtpOd6, dtpDo6}, _
                                          New Object() {chkPeriod7, dtpOd7, dtpDo7}}
            For Each p As Object() In Periodi
                If CType(p(0), CheckBox).Checked Then
                    Dim dOd As Date = CType(p(1), DateTimePicker).Value, dDo As Date = CType(p(2), DateTimePicker).Value
                    ' Seconds are cut off, and the end gets :59, so the end minute is included.
                    ' For example, 08:00 to 10:30 matches 08:00:00 through 10:30:59.
                    Intervali.Add(Tuple.Create(New TimeSpan(dOd.Hour, dOd.Minute, 0), New TimeSpan(dDo.Hour, dDo.Minute, 59), Format(dOd, "HH:mm") & " - " & Format(dDo, "HH:mm")))
                End If
            Next
            If Intervali.Count = 0 Then Intervali.Add(Tuple.Create(TimeSpan.Zero, New TimeSpan(23, 59, 59), "00:00-23:59"))

            ' A line's amount applies the line discount and then the receipt discount, e.g. 2 *
            ' 10.00 * (1 - 10/100) * (1 - 5/100) = 17.10. The end bound is the last second of the
            ' end day. When a product group is chosen, lines with no Artikli row have a NULL Odjel
            ' and drop out.
            Dim dtStavke As DataTable = SelectResultPar("SELECT MPRGlava.ID, MPRGlava.Datum, MPRGlava.Sat, " & _
                                                        "MPRStavke.Kolicina * MPRStavke.MPC * (1 - MPRStavke.Popust / 100) * (1 - MPRGlava.Popust / 100) AS Iznos " & _
                                                        "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID LEFT JOIN Artikli ON Artikli.ID = MPRStavke.IDArtikla " & _
                                                        "WHERE MPRGlava.Datum BETWEEN @p0 AND @p1 AND (@p2 = 0 OR MPRGlava.MT = @p2) AND (@p3 = -1 OR Artikli.Odjel = @p3)", _
                                                        dtpOd.Value.Date, dtpDo.Value.Date.AddDays(1).AddSeconds(-1), cboMT.SelectedValue, cboOdjeli.SelectedValue)

            Dim dt As New DataTable("BrojRacuna")
            dt.Columns.Add("dat", GetType(Date))
            dt.Columns.Add("period", GetType(String))
            dt.Columns.Add("brracuna", GetType(Integer))
            dt.Columns.Add("uk", GetType(Decimal))
            dt.Columns.Add("BrStavaka", GetType(Integer))
            Dim Racuni As New Dictionary(Of String, HashSet(Of Long))

            For Each st As DataRow In dtStavke.Rows
                ' When Sat is NULL, the time of day comes from Datum.
                Dim Vrijeme As TimeSpan = If(IsDBNull(st("Sat")), CDate(st("Datum")).TimeOfDay, CDate(st("Sat")).TimeOfDay)
                ' Only the first matching interval is used, so a line that falls in overlapping
                ' intervals counts once, under the earlier one.
                Dim Interval As Tuple(Of TimeSpan, TimeSpan, String) = Intervali.FirstOrDefault(Function(i) Vrijeme >= i.Item1 AndAlso Vrijeme <= i.Item2)
                If Interval Is Nothing Then Continue For

                Dim Dan As Object = If(chkGrupirajDane.Checked, CObj(CDate(st("Datum")).Date), DBNull.Value)
                Dim Period As String = If(chkGrupirajSate.Checked, Interval.Item3, "")
                ' With neither grouping ticked, every line gets the key "|", which gives one total
                ' row.
                Dim Kljuc As String = If(IsDBNull(Dan), "", Format(Dan, "yyyyMMdd")) & "|" & Period
                Dim red As DataRow = dt.Rows.Cast(Of DataRow).FirstOrDefault(Function(r) (If(IsDBNull(r("dat")), "", Format(r("dat"), "yyyyMMdd")) & "|" & r("period")) = Kljuc)
                If red Is Nothing Then
                    red = dt.Rows.Add(Dan, Period, 0, 0D, 0)
                    Racuni(Kljuc) = New HashSet(Of Long)
                End If
                ' Several lines of one receipt add one ID to the set. For example, three lines of
                ' receipt 12 give brracuna 1 and BrStavaka 3.
                Racuni(Kljuc).Add(CLng(st("ID")))
                red("brracuna") = Racuni(Kljuc).Count
                red("uk") = CDec(red("uk")) + CDec(IIf(IsDBNull(st("Iznos")), 0, st("Iznos")))
                red("BrStavaka") = CInt(red("BrStavaka")) + 1
            Next

            ' Captions are zero-padded HH:mm strings, so sorting them as text also puts them in
            ' time order.
            dt.DefaultView.Sort = "dat, period"
            dg1.DataSource = dt.DefaultView.ToTable()
            ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series() {New DevExpress.XtraCharts.Series With {.Name = "Iznos"}}
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' This sits after the Try, so the indicator is cleared on both success and error.
        poruka_radim(True, "", "")
    End Sub

End Class
