' Turns one period of till takings, tax splits, cost of sales, stock transfers, goods receipts,
' returns, write-offs and invoiced payments into posting lines, and writes each kind to its own
' .xls file. Control moves from a Yes/No box, through a stored folder setting, into a fixed series
' of blocks, each guarded by cboVRD. Each block runs a query, copies it into a text-only table,
' then creates the file or shows an error box. Every block reads the same form controls (dtpOd,
' dtpDo, cboMT, cboVRD) and the ExportRitamLokacija setting, and sets the shared greskaExporta
' flag. The run ends either in one summary message or in one exception message. The Imports line
' lets XtraMessageBox be written without its namespace.
Imports DevExpress.XtraEditors

Partial Public Class frmPrijenosPodatakaRitam
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Exports the period dtpOd to dtpDo for the MT picked in cboMT into one .xls file per section
    ''' picked in cboVRD. A cboMT value of -1 switches the MT filter off in every query. The value
    ''' "*" runs all nine sections in this order: FinPregled, FinPregledPorezi, Trosak, MSI, MSU,
    ''' Primke, Povrat, Otpis, Fakturirano. Each section runs its own query and skips lines whose
    ''' DUGUJE and POTRAZUJE are both zero. It then turns every value into text in the same
    ''' 27-column layout and passes the table to ExportToExcel. A section with nothing left after
    ''' the zero test writes no file and shows no message of its own.
    ''' </summary>
    Private Sub btnPrijenosPodataka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrijenosPodataka.Click

        ' Only an explicit No stops the run. Nothing has been stored and poruka_radim has not been
        ' called yet, so returning here leaves the saved folder and the screen as they were.
        If (XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No) Then Exit Sub


        ' poruka_radim is called with False here and with True on both the success path and the
        ' Catch path. Any new way out of the method after this point needs its own True call so
        ' the two stay paired.
        poruka_radim(False, "", "")

        ' sPath only feeds SaveSetting. Every export builds its file name from GetSetting, so the
        ' folder used is the value read back from settings, not the text box itself.
        Dim sPath As String = ""
        ' The folder is taken exactly as typed. Every file name below is folder + "\MT ...", so a
        ' folder typed with a trailing backslash ends up with two backslashes before "MT".
        sPath = txtLokacija.Text
        ' This is stored before the Try and before any query runs, so the new folder is kept even
        ' if every export later fails. An empty text box is stored as an empty string. GetSetting
        ' then returns that empty string instead of its default, and every file name begins with
        ' "\MT ".
        SaveSetting("Bratenex", "OM", "ExportRitamLokacija", sPath)

        ' One exception in any section ends the whole run. Later sections are skipped, files
        ' already written stay where they are, and the Catch shows ex.Message. A False result from
        ' ExportToExcel is not an exception: it gets its own message box and the run carries on
        ' with the next section.
        Dim greskaExporta As Boolean = False
        ' Everything from the first query to the final message sits inside this Try. A failing
        ' SelectResult call, a failing CLng(cboMT.SelectedValue) or a failing cell assignment all
        ' land in the single Catch below. The confirmation box and SaveSetting run before the Try.
        ' If SaveSetting threw, the method would leave without the closing poruka_radim(True, ...)
        ' call.
        Try

            ' Each table stays Nothing unless its section is picked. dt1010 serves both FinPregled
            ' and Fakturirano. With "*" the Fakturirano query overwrites it only after the
            ' FinPregled file has been written, so the two sections must keep that order if dt1010
            ' stays shared.
            Dim dt1010 As DataTable = Nothing
            ' dtFinPregledPorezi receives the daily cash report: one summary line per MT, Kasa, Z
            ' and day, followed by one credit line per tax or base account that has rows. Its
            ' Rows.Count is read right after SelectResult, so a Nothing result would raise an
            ' exception that ends the run in the Catch.
            Dim dtFinPregledPorezi As DataTable = Nothing
            ' dtTrosak receives the cost-of-sales pairs, a 4000 debit and a 3100 credit, for each
            ' Z and day.
            Dim dtTrosak As DataTable = Nothing
            ' dtMsi receives the outgoing transfer lines. They are grouped by the sending MT
            ' (Otpremno) and the transfer document number.
            Dim dtMsi As DataTable = Nothing
            ' dtMsu receives the incoming transfer lines. They are grouped by the receiving MT
            ' (Dopremno) and the transfer document number.
            Dim dtMsu As DataTable = Nothing
            ' dtPrimke receives the goods-receipt lines: debits for goods, input tax and Stopa -1
            ' bases, plus a 2200 or 2208 credit line that carries the partner and the tax summary.
            Dim dtPrimke As DataTable = Nothing
            ' dtPovrat receives one negative 3100 debit per return document.
            Dim dtPovrat As DataTable = Nothing
            ' dtOtpis receives one negative 3100 debit per write-off document.
            Dim dtOtpis As DataTable = Nothing

            ' FinPregled posts each till's takings per MT, Kasa, Z and calendar day. It credits
            ' 1020 with the sum of MPRPlacanja.Iznos and debits each payment type's
            ' VrstePlacanja.Konto with that type's part, so both sides of one Z and day add up to
            ' the same total. MPRGlava.Datum is grouped with its time first, then cut to a date
            ' and grouped again, so receipts at 09:15 and 18:40 under the same Z on the same day
            ' end up in one line. Example: Z 12 on 05.03.2015 with 120.00 paid one way and 30.00
            ' another gives a 1020 credit of 150.00, a debit of 120.00 on the first type's Konto
            ' and a debit of 30.00 on the second's. The end date is extended to 23:59:59 so the
            ' whole last day is included. The inner join with MT drops receipts whose MT has no
            ' row in that table. All tax columns are 0 and the posting type is VK14.
            If cboVRD.SelectedValue = "FinPregled" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - Ritam
                dt1010 = SelectResult("SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR,convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS, " & _
                  "MT.VanjskiID AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                  "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                  "0 AS OSNOVICA23, 0 AS POREZ23,  " & _
                  "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  " & _
                  "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK " & _
                  "FROM (" & _
                  "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                  "'Ukupni Iznos Blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                  "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,   sum(x.Iznos) as POTRAZUJE, '' OIB_PAR, " & _
                  " x.Z as BROJ_DOK,   convert(varchar(10),x.Datum,104) as DATUM_DOK, " & _
                  " convert(varchar(10),x.Datum,104) as DATUM_DOS   from " & _
                  " (Select '1020' as KONTO, MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,   " & _
                  "SUM(MPRPlacanja.Iznos) as Iznos from MPRPlacanja " & _
                  " inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID  " & _
                  " where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" +
                         Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                  " group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                  " group by  x.KONTO,x.MT,x.Kasa,x.Z,x.Datum " & _
                  " UNION ALL" & _
                  " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1," & _
                  "'Ukupni Iznos Blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS, " & _
                  " convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,  " & _
                  " 0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,  " & _
                  " convert(varchar(10),x.Datum,104) as DATUM_DOK, " & _
                  " convert(varchar(10),x.Datum,104) as DATUM_DOS  " & _
                  " from " & _
                  " (Select VrstePlacanja.Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,  " & _
                  " SUM(MPRPlacanja.Iznos) as Iznos from MPRPlacanja " & _
                  " inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID" & _
                  " inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                  " where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" +
                         Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                  " group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum,VrstePlacanja.Konto)x  " & _
                  " group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum)y" & _
                  " INNER JOIN MT ON MT.MT=y.MT" & _
                  " where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                  " ORDER BY y.mt,y.Kasa,y.Datum1,Konto", Nothing, True)

                'PREBACIVANJE PODATAKA U DATATABLE
                If dt1010.Rows.Count > 0 Then

                    ' dtTemp is the export layout: 27 columns, all of type String, so every amount
                    ' has to be turned into text before it reaches ExportToExcel. Values of other
                    ' types assigned to these columns are stored as their text form.
                    Dim dtTemp As DataTable
                    ' A fresh table is made in every section rather than a shared one being
                    ' cleared, so no row from an earlier section can reach a later file. Here the
                    ' declaration and the New are on two lines; the other sections do both in one
                    ' statement, with the same result.
                    dtTemp = New DataTable
                    ' KONTO holds whatever the query returns: a literal such as '1020' or a
                    ' VrstePlacanja.Konto value.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is built in SQL as 'Ukupni Iznos Blagajne MT ' + MT + ' Kasa ' + Kasa +
                    ' ' ' + date. MT 3, till 2 on 05.03.2015 therefore reads "Ukupni Iznos
                    ' Blagajne MT 3 Kasa 2 05.03.2015". The 1020 line and the payment-type lines
                    ' of one Z and day carry exactly the same text.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP, DATUM_DOK and DATUM_DOS already arrive as dd.MM.yyyy text from
                    ' CONVERT style 104 in the SQL, so no date formatting happens in VB.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE gets the per-payment-type sum on each VrstePlacanja.Konto line and 0
                    ' on the 1020 line. The loop later turns it into text.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE gets the Z's payment total on the 1020 line and 0 on every
                    ' payment-type line. Each FinPregled line therefore has exactly one non-zero
                    ' side, unless its amount is 0.00.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' on every FinPregled line. The column exists so that all nine
                    ' files share one layout.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK carries the Z number, already turned into varchar by CONVERT in the
                    ' outer SELECT.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK is the same converted MPRGlava.Datum as DATUM_PP, for example
                    ' 05.03.2015.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats that date too. Till takings have no separate due date in
                    ' this query.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is filled from MT.VanjskiID, not from the MT number that
                    ' appears in OPIS and in the file name.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is the constant 'VK14' from the outer SELECT. It is the same
                    ' on every line of this file.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' on every FinPregled line. Only the FinPregledPorezi
                    ' summary lines (I00002) and the Primke credit lines (U00001) put text here.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is returned empty by this query. Only the summary lines of
                    ' FinPregledPorezi and the supplier lines of Primke fill it.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' OSNOVICA25 is 0 on every FinPregled line. Only FinPregledPorezi summary
                    ' lines and Primke credit lines ever carry a non-zero 25 pair.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 pairs with OSNOVICA25 and is 0 in this section.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 in every query of this method, in all nine sections. The
                    ' column keeps the shared layout complete.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 in every query of this method, like OSNOVICA23.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here. Only FinPregledPorezi (Stopa 10) and Primke (Stopa 10
                    ' and 13 together, before 2014) fill it.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 follows OSNOVICA10 and is 0 in this section.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here. FinPregledPorezi and Primke fill it from their Stopa 5
                    ' rows.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 follows OSNOVICA5 and is 0 in this section.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is the constant 0 in every query of this method.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here. Only the FinPregledPorezi summary line fills it, with
                    ' the VrstaPoreza 1 amount.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK exists in every query, but the loop never copies the query
                    ' value into this column; it writes "0" instead.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13, POREZ13 and PROLAZNO are not returned by this query. They exist
                    ' only in this table and get their values in the loop below.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is filled from the query only in FinPregledPorezi. In Primke it is
                    ' filled through the start-year rule; everywhere else it is "0".
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO is the only column that takes its value from a differently named
                    ' query column (NEPRIZN_TROSAK), in every section except Primke.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The Add order is the column order of the table handed to ExportToExcel. All
                    ' nine sections repeat this list, so a column added or moved in one must be
                    ' added or moved the same way in the others, or the files stop sharing one
                    ' layout.
                    DtTemp.Columns.Add(col1)
                    ' The loop below assigns cells by column name, not by position. The Add order
                    ' therefore shapes only the file's column order, which up to NEPRIZN_TROSAK
                    ' follows the outer SELECT of the query.
                    DtTemp.Columns.Add(col2)
                    ' DtTemp and dtTemp are the same variable, because VB identifiers ignore case.
                    DtTemp.Columns.Add(col3)
                    ' DUGUJE sits at index 3, directly before POTRAZUJE at index 4, so each line
                    ' shows its debit and credit next to each other.
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4.
                    DtTemp.Columns.Add(col5)
                    ' OIB_PAR is index 5. Every cell in it starts with an apostrophe.
                    DtTemp.Columns.Add(col6)
                    ' BROJ_DOK is index 6. It also gets the apostrophe prefix.
                    DtTemp.Columns.Add(col7)
                    ' DATUM_DOK is index 7.
                    DtTemp.Columns.Add(col8)
                    ' DATUM_DOS is index 8.
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9. It holds MT.VanjskiID, not the MT number.
                    DtTemp.Columns.Add(col10)
                    ' VRSTA_KNJIZENJA is index 10.
                    DtTemp.Columns.Add(col11)
                    ' SIFRA_KNJIGE is index 11.
                    DtTemp.Columns.Add(col12)
                    ' DATUM is index 12, the last text column before the amount block.
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts here at index 13 with the 25 pair and runs to
                    ' NEPRIZN_TROSAK at index 23. That is the same run the query returns.
                    DtTemp.Columns.Add(col14)
                    ' POREZ25 is index 14.
                    DtTemp.Columns.Add(col15)
                    ' OSNOVICA23 is index 15.
                    DtTemp.Columns.Add(col16)
                    ' POREZ23 is index 16.
                    DtTemp.Columns.Add(col17)
                    ' OSNOVICA10 is index 17.
                    DtTemp.Columns.Add(col18)
                    ' POREZ10 is index 18.
                    DtTemp.Columns.Add(col19)
                    ' OSNOVICA5 is index 19.
                    DtTemp.Columns.Add(col20)
                    ' POREZ5 is index 20.
                    DtTemp.Columns.Add(col21)
                    ' OSNOVICA0 is index 21.
                    DtTemp.Columns.Add(col22)
                    ' NEOPOREZIVO is index 22.
                    DtTemp.Columns.Add(col23)
                    ' NEPRIZN_TROSAK is index 23, the last column that the query itself returns.
                    DtTemp.Columns.Add(col24)
                    ' OSNOVICA13 and POREZ13 come after NEPRIZN_TROSAK, at indexes 24 and 25, not
                    ' beside the 10 pair. In the file they appear at the end.
                    DtTemp.Columns.Add(col25)
                    ' POREZ13 is index 25.
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is last, at index 26, which gives 27 columns in all.
                    DtTemp.Columns.Add(col27)


                    ' Rows are copied in the query's ORDER BY sequence (mt, Kasa, Datum1, Konto),
                    ' and nothing re-sorts them afterwards.
                    For g As Integer = 0 To dt1010.Rows.Count - 1

                        ' A line with both DUGUJE and POTRAZUJE at zero is left out, for example a
                        ' payment type that nets to 0.00 for that Z and day. Both values come back
                        ' from SQL as numbers, so the test is numeric and "0.00" counts as zero.
                        If dt1010.Rows(g)("DUGUJE") = 0 And dt1010.Rows(g)("POTRAZUJE") = 0 Then
                            ' The skip comes before NewRow, so no half-filled row is ever created.
                            ' dtTemp.Rows.Count afterwards counts only lines that will be written.
                            ' And, unlike AndAlso, reads both cells on every line; the result is
                            ' the same either way.
                            Continue For
                        End If

                        ' NewRow only creates a row with this table's 27 columns. The row becomes
                        ' part of dtTemp at Rows.Add, after every cell is set.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO, OPIS and DATUM_PP are copied without any formatting, because the
                        ' SQL already produced their final text.
                        j.Item("KONTO") = dt1010.Rows(g)("KONTO")
                        ' OPIS reaches the cell in full; VB applies no length limit or trimming.
                        j.Item("OPIS") = dt1010.Rows(g)("OPIS")
                        ' DATUM_PP already has the dd.MM.yyyy form from CONVERT style 104, for
                        ' example 05.03.2015.
                        j.Item("DATUM_PP") = dt1010.Rows(g)("DATUM_PP")
                        ' The argument is already a string, so {0:n2} leaves it as it is. The cell
                        ' gets the text ToString produced under the current culture, with every
                        ' comma then turned into a dot. Example: an amount rendered as 1250,50 is
                        ' written as 1250.50, and 150.00 stays 150.00.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dt1010.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE follows the same rule. A negative amount keeps its leading
                        ' minus sign, so -10,00 becomes -10.00.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dt1010.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR always gets a leading apostrophe, even when the source value is
                        ' empty. This query returns '' for OIB_PAR, so each cell here holds a lone
                        ' apostrophe.
                        j.Item("OIB_PAR") = "'" + dt1010.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is the Z value turned into varchar in SQL, with the apostrophe
                        ' put in front of that text.
                        j.Item("BROJ_DOK") = "'" + dt1010.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK holds the same text as DATUM_PP, because all three date
                        ' columns come from the same converted MPRGlava.Datum.
                        j.Item("DATUM_DOK") = dt1010.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS also repeats that date. A Z therefore shows one date in three
                        ' places.
                        j.Item("DATUM_DOS") = dt1010.Rows(g)("DATUM_DOS")
                        ' With cboMT at -1 the WHERE reads "y.mt=-1 or -1 =-1", which is true for
                        ' every row, so one file mixes all MTs. In that case RADNA_JEDINICA and
                        ' the MT in OPIS are what tell the lines apart. With cboMT 7 the WHERE
                        ' reads "y.mt=7 or 7 =-1" and keeps only MT 7.
                        j.Item("RADNA_JEDINICA") = dt1010.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is fixed inside each query. It is VK14 here and in
                        ' FinPregledPorezi and Fakturirano, VK20 for Trosak, VK25 for MSI and MSU,
                        ' and VK11 for Primke, Povrat and Otpis.
                        j.Item("VRSTA_KNJIZENJA") = dt1010.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE and DATUM are both empty in this section, so these cells
                        ' are blank rather than "0".
                        j.Item("SIFRA_KNJIGE") = dt1010.Rows(g)("SIFRA_KNJIGE")
                        ' The "" from the query is stored as an empty string in the String column,
                        ' so the cell is not DBNull.
                        j.Item("DATUM") = dt1010.Rows(g)("DATUM")
                        ' Tax bases and taxes follow the same comma-to-dot rule as DUGUJE. In this
                        ' section the query returns 0 for all of them, so each cell holds "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 goes through the same Format and Replace call. An integer 0 from
                        ' SQL becomes "0", never "0.00".
                        j.Item("POREZ25") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is always "0", since no query in this method fills the 23
                        ' pair.
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is always "0" for the same reason.
                        j.Item("POREZ23") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0" here; the split by tax rate exists only in
                        ' FinPregledPorezi.
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0" here, like OSNOVICA10.
                        j.Item("POREZ10") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0" in this section.
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0" in this section.
                        j.Item("POREZ5") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0" in every section, because every query returns 0 for it.
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0" here; only the FinPregledPorezi summary line gives it
                        ' a value.
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dt1010.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is always written as "0" in this layout. The query's own
                        ' NEPRIZN_TROSAK value goes into PROLAZNO a few lines further down.
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 and POREZ13 are not part of this query, so both are fixed at
                        ' "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' 0.ToString() gives "0" in every culture, so the Replace has no comma to
                        ' change in these fixed cells.
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO takes the query's NEPRIZN_TROSAK value, which this query always
                        ' returns as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dt1010.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row joins the table only after all 27 cells are set. If an
                        ' assignment throws, the row is never added, and the exception ends the
                        ' whole run in the Catch.
                        dtTemp.Rows.Add(j)

                    Next

                    ' Every query line may fail the zero test. Then the table stays empty, no file
                    ' is written and no message is shown for this section.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for each section, is passed to ExportToExcel and is
                        ' shown exactly as returned in the error box.
                        Dim sResx1 As String = ""
                        ' The file name is the folder read back from settings + "\MT " +
                        ' cboMT.Text + " od " + start date + " do " + end date + "
                        ' FinPregled.xls". Example: folder C:\Izvoz, MT shown as 3, and 01.03.2015
                        ' to 31.03.2015 give C:\Izvoz\MT 3 od 01.03.2015 do 31.03.2015
                        ' FinPregled.xls. cboMT.Text is the displayed text, not the selected
                        ' value, so whatever the list displays becomes part of the name. Running
                        ' the same MT and dates twice produces the same name.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " FinPregled.xls", dtTemp, "FinPregled", sResx1) Then
                            ' After this box the method goes on with the next section, and the
                            ' final success message is left out.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(4961, "FinPregled"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Setting the flag is the only lasting effect of a failed export.
                            ' Later sections still run, and at the end the success box is left
                            ' out.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA FinPregledPorezi
            If cboVRD.SelectedValue = "FinPregledPorezi" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - Dnevni izvještaj blagajne
                dtFinPregledPorezi = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR," & _
                        " CONVERT(VARCHAR,y.BROJ_DOK) AS BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS, " & _
                        "MT.VanjskiID AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, y.sifra_knjige AS SIFRA_KNJIGE,  " & _
                        "y.datum AS DATUM, osnovica25,POREZ25,  OSNOVICA23, POREZ23,  " & _
                        "OSNOVICA10,POREZ10,OSNOVICA5,POREZ5,  OSNOVICA0,NEOPOREZIVO,NEPRIZN_TROSAK,OSNOVICA13,POREZ13 FROM  " & _
                        " (SELECT MAX(xx.KONTO) konto, xx.MT, xx.Kasa,xx.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,xx.MT) + ' Kasa ' + convert(varchar,xx.Kasa) + ' ' + convert(varchar(10),xx.Datum,104) as OPIS,   " & _
                        " xx.datum as DATUM_PP, SUM(xx.duguje) as DUGUJE,     SUM(xx.potrazuje) as POTRAZUJE, '' OIB_PAR, " & _
                        " xx.broj_dok as BROJ_DOK,     xx.datum as DATUM_DOK,    xx.datum as DATUM_DOS, " & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE,  " & _
                        "xx.datum AS DATUM,  SUM(xx.osnovica25) AS OSNOVICA25,SUM(xx.porez25) AS POREZ25,  SUM(xx.osnovica23) AS OSNOVICA23, sum(xx.porez23) AS POREZ23,  " & _
                        "SUM(xx.osnovica10) AS OSNOVICA10, SUM(xx.porez10) AS POREZ10, SUM(xx.osnovica5) AS OSNOVICA5,SUM(xx.porez5) AS POREZ5,  SUM(xx.osnovica0) AS OSNOVICA0,SUM(xx.neoporezivo) AS NEOPOREZIVO," & _
                        "SUM(xx.neprizn_trosak) AS NEPRIZN_TROSAK,SUM(XX.OSNOVICA13) AS OSNOVICA13,SUM(XX.POREZ13) AS POREZ13 FROM ( Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                        " convert(varchar(10),x.Datum,104) as DATUM_PP, SUM(x.Iznos) as DUGUJE,     0 as POTRAZUJE, '' OIB_PAR, " & _
                        " x.Z as BROJ_DOK,     convert(varchar(10),x.Datum,104) as DATUM_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOS, " & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE,  " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "0 AS OSNOVICA25,0 AS POREZ25,  0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from   " & _
                        " (Select '1020' as KONTO, MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,    " & _
                        " SUM(MPRPlacanja.Iznos) as Iznos , 0 AS OSNOVICA25,0 AS POREZ25,  0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK from MPRPlacanja   " & _
                        " inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID    " & _
                        " where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x     " & _
                        " group by  x.KONTO,x.MT,x.Kasa,x.Z,x.Datum " & _
                        " UNION ALL" & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    " & _
                        "0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "SUM(x.osnovica) AS OSNOVICA10, SUM(x.porez) AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13 " & _
                        "from    " & _
                        "(Select '' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as porez ,SUM(dbo.MPRPorezi.Osnovica ) osnovica" & _
                        " from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 10  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum" & _
                        " UNION ALL" & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    " & _
                        "0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,SUM(x.osnovica) AS OSNOVICA13, SUM(x.porez) AS POREZ13 " & _
                        "from    " & _
                        "(Select '' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as porez ,SUM(dbo.MPRPorezi.Osnovica ) osnovica" & _
                        " from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 13  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum" & _
                        " UNION ALL" & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    " & _
                        "0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "SUM(x.osnovica) AS OSNOVICA25,SUM(x.porez) AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from    " & _
                        "(Select '' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as porez ,SUM(dbo.MPRPorezi.Osnovica ) osnovica" & _
                        " from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 25.00  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum" & _
                        " UNION ALL" & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    " & _
                        "0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10," & _
                        "SUM(x.osnovica) AS OSNOVICA5,SUM(x.porez) AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from    " & _
                        "(Select '' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as porez ,SUM(dbo.MPRPorezi.Osnovica ) osnovica" & _
                        " from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 5  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum" & _
                        " UNION ALL" & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, " & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    " & _
                        "0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, 'I00002' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, " & _
                        "0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10," & _
                        "0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,SUM(x.porez) AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from    " & _
                        "(Select '' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as porez ,SUM(dbo.MPRPorezi.Osnovica ) osnovica" & _
                        " from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 1   " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum" & _
                        " ) xx" & _
                        " GROUP BY xx.MT,xx.Kasa,xx.broj_dok,xx.Datum " & _
                        " UNION ALL   " & _
                        " Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1," & _
                        "'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,   sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13 " & _
                        "from    " & _
                        "(Select '24010' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 10  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from    " & _
                        "(Select '2401000' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 13  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK,0 AS OSNOVICA13, 0 AS POREZ13  " & _
                        "from    " & _
                        "(Select '2401' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 25  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13      " & _
                        "from    " & _
                        "(Select '240100' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 5  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13      " & _
                        "from    " & _
                        "(Select '7502' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.Osnovica) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 10  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13      " & _
                        "from    " & _
                        "(Select '75020' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.Osnovica) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 13  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOS ," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13     " & _
                        "from    " & _
                        "(Select '7503' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.Osnovica) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 5  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOS ," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13     " & _
                        "from    " & _
                        "(Select '7500' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.Osnovica) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 0 AND dbo.MPRPorezi.Stopa = 25  " & _
                        "group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x  " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum  " & _
                        "UNION ALL   " & _
                        "Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Dnevni izv. blagajne MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,     " & _
                        "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,     " & _
                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOS," & _
                        "'' AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & _
                        "convert(varchar(10),x.Datum,104) AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & _
                        "0 AS OSNOVICA23, 0 AS POREZ23, " & _
                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK ,0 AS OSNOVICA13, 0 AS POREZ13      " & _
                        "from    " & _
                        "(Select '2484' AS Konto,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,     " & _
                        "SUM(MPRPorezi.IznosPoreza) as Iznos from MPRPorezi    " & _
                        "inner join MPRGlava on MPRPorezi.ID = MPRGlava.ID   " & _
                        "where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                        Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                        " AND MPRPorezi.VrstaPoreza = 1  group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x " & _
                        "group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum)y   " & _
                        "INNER JOIN dbo.MT  ON y.MT = mt.MT " & _
                        "where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                        "ORDER BY y.mt,y.Kasa,convert(date,y.Datum,104),y.KONTO", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtFinPregledPorezi.Rows.Count > 0 Then

                    ' This is a new, empty table for the daily cash report. It shares nothing with
                    ' the FinPregled table, even when both sections run under "*".
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table column for column. This section
                    ' differs only in which query columns it copies, as noted in the loop below.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Dnevni izv. blagajne MT <MT> Kasa <Kasa> <dd.MM.yyyy>' on every
                    ' line, summary and credit alike. MT 3, till 2 on 05.03.2015 gives "Dnevni
                    ' izv. blagajne MT 3 Kasa 2 05.03.2015".
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' On the summary line, DATUM_PP is xx.datum, text that was already converted
                    ' with style 104 in the inner parts.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is non-zero only on the summary line, where it is the Z's payment
                    ' total summed from the 1020 part.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is non-zero only on the credit lines. Tax per rate goes to 2401
                    ' (25), 24010 (10), 2401000 (13), 240100 (5) and 2484 (VrstaPoreza 1). Base
                    ' per rate goes to 7500 (25), 7502 (10), 75020 (13) and 7503 (5).
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' on every line of this query.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is the Z number, converted to VARCHAR in the outer SELECT for both
                    ' kinds of line.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the day's dd.MM.yyyy date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the same date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' The inner parts set RADNA_JEDINICA to ''. The outer SELECT replaces it with
                    ' MT.VanjskiID from the join, so every line gets the joined value.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is the constant 'VK14' from the outer SELECT, as in
                    ' FinPregled.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is taken from y.sifra_knjige. In the other sections the outer
                    ' SELECT sets it as a constant instead.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM comes from y.datum: dd.MM.yyyy text on the summary and the credit
                    ' lines.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' On the summary line, OSNOVICA25 is SUM(Osnovica) of the MPRPorezi rows with
                    ' VrstaPoreza 0 and Stopa 25.00. It matches the POTRAZUJE of that Z's 7500
                    ' line.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is SUM(IznosPoreza) for the same rows and matches the POTRAZUJE of
                    ' the 2401 line.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 on every line; no part of this query reads a 23 rate.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 on every line as well.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is the Stopa 10 base and matches the 7502 credit of the same Z.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is the Stopa 10 tax and matches the 24010 credit.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is the Stopa 5 base and matches the 7503 credit.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is the Stopa 5 tax and matches the 240100 credit.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 on every line of this query.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is filled on the summary line only. Every credit line has it at
                    ' 0.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' The query sums only zeros into NEPRIZN_TROSAK, and the loop writes "0" here
                    ' regardless.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is the Stopa 13 base and matches the 75020 credit of the same Z.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is the Stopa 13 tax and matches the 2401000 credit.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO is filled from NEPRIZN_TROSAK like in the other till sections.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' This Add sequence must stay identical to the FinPregled one, since both
                    ' files are read with the same column positions.
                    DtTemp.Columns.Add(col1)
                    ' OPIS is index 1, as in every section.
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    ' BROJ_DOK is index 6.
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. In this file it is filled only on the
                    ' summary lines.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    ' OSNOVICA13 is index 24. This section is the only one that copies a query
                    ' value into it.
                    DtTemp.Columns.Add(col25)
                    ' POREZ13 is index 25.
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO closes the layout at index 26.
                    DtTemp.Columns.Add(col27)


                    ' Rows are copied in the order mt, Kasa, date, KONTO. The summary line and the
                    ' credit lines of one Z are therefore grouped together only through that ORDER
                    ' BY.
                    For g As Integer = 0 To dtFinPregledPorezi.Rows.Count - 1

                        ' The zero test also applies to the summary line. If a Z's payments add up
                        ' to 0.00, its summary line is left out even when it carries tax bases and
                        ' taxes, while the credit lines with non-zero amounts stay in the file.
                        If dtFinPregledPorezi.Rows(g)("DUGUJE") = 0 And dtFinPregledPorezi.Rows(g)("POTRAZUJE") = 0 Then
                            ' A credit line for a rate whose base or tax summed to 0.00 is dropped
                            ' here. A rate with no MPRPorezi rows for that Z never produces a line
                            ' in the first place.
                            Continue For
                        End If

                        ' Worked example for one Z, with payments of 121.00, a 25 base of 80.00
                        ' with 20.00 tax, and a 5 base of 20.00 with 1.00 tax. The summary line
                        ' gets DUGUJE 121.00, OSNOVICA25 80.00, POREZ25 20.00, OSNOVICA5 20.00 and
                        ' POREZ5 1.00. The credits are 7500 80.00, 2401 20.00, 7503 20.00 and
                        ' 240100 1.00, adding up to 121.00. The two sides balance only when the
                        ' payments equal bases plus taxes.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' On the summary line, KONTO is MAX over '1020' and the '' placeholders of
                        ' the tax parts, so it reads 1020 whenever the Z has payments. Without
                        ' payments it is '' with DUGUJE 0, and the zero test above drops the line.
                        j.Item("KONTO") = dtFinPregledPorezi.Rows(g)("KONTO")
                        ' OPIS is the same text for the summary line and all credit lines of one
                        ' Z.
                        j.Item("OPIS") = dtFinPregledPorezi.Rows(g)("OPIS")
                        ' DATUM_PP is the dd.MM.yyyy text on both kinds of line. The ORDER BY
                        ' converts y.Datum back to a date, so 02.03.2015 sorts after 28.02.2015
                        ' and not by its text.
                        j.Item("DATUM_PP") = dtFinPregledPorezi.Rows(g)("DATUM_PP")
                        ' The debit comes from the summary line's SUM of payments and the credit
                        ' from the per-rate lines. The same comma-to-dot rule turns both into
                        ' text.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' On the summary line POTRAZUJE is a SUM of zeros, so it prints as "0".
                        ' Only the credit lines show an amount here.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is '' on every line of this query, so each cell holds a lone
                        ' apostrophe.
                        j.Item("OIB_PAR") = "'" + dtFinPregledPorezi.Rows(g)("OIB_PAR")
                        ' The + prefix concatenates only because BROJ_DOK arrives as varchar from
                        ' CONVERT. With a numeric value there, VB would try numeric addition of
                        ' "'" and the number, which throws and ends the run in the Catch. Every
                        ' section's query converts BROJ_DOK for this reason.
                        j.Item("BROJ_DOK") = "'" + dtFinPregledPorezi.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the day's date on both kinds of line.
                        j.Item("DATUM_DOK") = dtFinPregledPorezi.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the same date; there is no due date for till takings.
                        j.Item("DATUM_DOS") = dtFinPregledPorezi.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is MT.VanjskiID from the outer join, for every line.
                        j.Item("RADNA_JEDINICA") = dtFinPregledPorezi.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK14 on every line of this file.
                        j.Item("VRSTA_KNJIZENJA") = dtFinPregledPorezi.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is I00002 on the summary lines and empty on the credit
                        ' lines. That is how the two kinds of line can be told apart in the file.
                        j.Item("SIFRA_KNJIGE") = dtFinPregledPorezi.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM carries the dd.MM.yyyy date on both the summary and the credit
                        ' lines here.
                        j.Item("DATUM") = dtFinPregledPorezi.Rows(g)("DATUM")
                        ' On the summary line, OSNOVICA25 holds the Stopa 25.00 base; every credit
                        ' line carries 0 in all tax columns.
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is the Stopa 25 tax, which is the same amount that the 2401 line
                        ' shows as POTRAZUJE.
                        j.Item("POREZ25") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is always "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is always "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 holds the summed base of Stopa 10 rows, and is filled only on
                        ' the summary line.
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 equals the POTRAZUJE of that Z's 24010 line.
                        j.Item("POREZ10") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 equals the POTRAZUJE of the 7503 line.
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 equals the POTRAZUJE of the 240100 line.
                        j.Item("POREZ5") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is always "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is the sum of IznosPoreza for VrstaPoreza 1. The same amount
                        ' appears as the POTRAZUJE of the 2484 line.
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' This section writes "0" here too, even though the query has its own
                        ' NEPRIZN_TROSAK column.
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' Unlike every other section, this one copies OSNOVICA13 and POREZ13 from
                        ' the query. The other sections write "0" for them, or, in Primke, a value
                        ' chosen by year.
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("OSNOVICA13").ToString()).Replace(",", ".")
                        ' POREZ13 holds the Stopa 13 tax, equal to the 2401000 credit of the same
                        ' Z.
                        j.Item("POREZ13") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("POREZ13").ToString()).Replace(",", ".")
                        ' PROLAZNO takes NEPRIZN_TROSAK, which every part of this query sums from
                        ' zeros, so it is always "0".
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtFinPregledPorezi.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added only after all of its cells are set, the same as in
                        ' FinPregled.
                        dtTemp.Rows.Add(j)

                    Next


                    ' This section has the same empty-table rule: no file and no message when
                    ' every line fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 is reset to "" for this export, so an error text left from
                        ' another section cannot appear in this box.
                        Dim sResx1 As String = ""
                        ' The FinPregledPorezi name differs from the FinPregled one only in its
                        ' last word, for example "C:\Izvoz\MT 3 od 01.03.2015 do 31.03.2015
                        ' FinPregledPorezi.xls". SaveSetting has already stored the folder, so
                        ' GetSetting finds it and its mSmartOfficeTalvenor default is not reached
                        ' on this path.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " FinPregledPorezi.xls", dtTemp, "FinPregledPorezi", sResx1) Then
                            ' The box title here comes from ml_string 5347. Each section has its
                            ' own title source, so the section whose export failed can be told
                            ' from the box alone.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(5347, "FinPregledPorezi"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The flag withholds the final success box. Trosak and the later
                            ' sections still run.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA TROSAK
            If cboVRD.SelectedValue = "Trosak" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - Trošak - PRODAJA
                dtTrosak = SelectResult("SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR,CONVERT(VARCHAR,y.BROJ_DOK) AS BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS, " & _
                                  "MT.VanjskiID AS RADNA_JEDINICA, 'VK20' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                                  "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                                  "0 AS OSNOVICA23, 0 AS POREZ23,  " & _
                                  "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  " & _
                                  "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK FROM " & _
                                  " (Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1, 'Trošak MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + " & _
                                  "' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,    " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_DOS    from  " & _
                                  "(Select '4000' as KONTO, MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,   " & _
                                  " SUM(MPRStavke.Kolicina * MPRStavke.NC) as Iznos " & _
                                  "from MPRStavke  " & _
                                  " inner join MPRGlava on MPRStavke.ID = MPRGlava.ID   " & _
                                  " where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                                  Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                  "  group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x   " & _
                                  " group by  x.KONTO,x.MT,x.Kasa,x.Z,x.Datum  " & _
                                  " UNION ALL " & _
                                  "  Select x.KONTO, x.MT, x.Kasa,x.Datum as Datum1,'Trošak MT ' + convert(varchar,x.MT) + ' Kasa ' + convert(varchar,x.Kasa) + " & _
                                  "' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,   " & _
                                  "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.Z as BROJ_DOK,   " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_DOK,  " & _
                                  "convert(varchar(10),x.Datum,104) as DATUM_DOS   " & _
                                  " from  " & _
                                  "(Select '3100' AS KONTO,MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,convert(date,MPRGlava.Datum,104) as Datum,   " & _
                                  "SUM(MPRStavke.Kolicina * MPRStavke.NC) as Iznos from MPRStavke  " & _
                                  "inner join MPRGlava on MPRStavke.ID = MPRGlava.ID " & _
                                  " where MPRGlava.Datum between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + _
                                  Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                  "  group by MPRGlava.MT,MPRGlava.Kasa,MPRGlava.Z,MPRGlava.Datum)x   " & _
                                  " group by x.Konto,x.MT,x.Kasa,x.Z,x.Datum)y" & _
                                  "  inner join MT on MT.MT = y.MT" & _
                                  "  where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                  " " & _
                                  " ORDER BY y.mt,y.Kasa,y.Datum1,y.KONTO desc", Nothing, True)

                'PREBACIVANJE PODATAKA U DATATABLE
                If dtTrosak.Rows.Count > 0 Then

                    ' Trosak records the cost of what was sold, per MT, Kasa, Z and day. It debits
                    ' 4000 and credits 3100 with the same SUM(MPRStavke.Kolicina * MPRStavke.NC),
                    ' so the two lines of one Z are always equal. Example: receipt lines of 3 ×
                    ' 2.50 and 1 × 4.00 give 11.50 on both 4000 and 3100. ORDER BY KONTO desc puts
                    ' the 4000 line before the 3100 line within one till and day. The posting type
                    ' is VK20.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table, so a Trosak file can be read with
                    ' the same column positions.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Trošak MT <MT> Kasa <Kasa> <dd.MM.yyyy>'. The 4000 and 3100 lines
                    ' of one Z share this text.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is the converted MPRGlava.Datum of the Z's day.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is filled on the 4000 line with SUM(Kolicina * NC).
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is filled on the 3100 line with the same sum.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' on both lines.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is the Z number, which is the same key the FinPregled lines use for
                    ' that till and day.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the day's date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the day's date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is MT.VanjskiID from the join on y.MT.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK20, used only by this section.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for Trosak.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for Trosak.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns in this section are all 0 from the query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here, and the loop writes "0" regardless.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in the Trosak query; the loop fixes it at "0".
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in the Trosak query either.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The Add order matches FinPregled so that every file keeps the same column
                    ' positions.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4.
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. Every cell in it is "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    ' OSNOVICA13 is index 24.
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is the last column, index 26.
                    DtTemp.Columns.Add(col27)


                    ' Each Z produces two lines, one with only DUGUJE and one with only POTRAZUJE,
                    ' both filled with the same amount.
                    For g As Integer = 0 To dtTrosak.Rows.Count - 1

                        ' When every receipt line of a Z has NC or Kolicina at zero, both lines
                        ' come out as 0.00 and the whole Z is left out of the file.
                        If dtTrosak.Rows(g)("DUGUJE") = 0 And dtTrosak.Rows(g)("POTRAZUJE") = 0 Then
                            ' Both lines of a Z carry the same sum, so they pass or fail the test
                            ' together. A Z never shows up with only one of its two lines.
                            Continue For
                        End If


                        ' A new row with this table's 27 columns. It is added at the end of the
                        ' loop body.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO takes one of two SQL literals here, 4000 or 3100.
                        j.Item("KONTO") = dtTrosak.Rows(g)("KONTO")
                        ' OPIS is identical on both lines of the pair.
                        j.Item("OPIS") = dtTrosak.Rows(g)("OPIS")
                        ' DATUM_PP is the day's dd.MM.yyyy date.
                        j.Item("DATUM_PP") = dtTrosak.Rows(g)("DATUM_PP")
                        ' A negative Kolicina lowers the sum. If the whole Z nets below zero, both
                        ' lines are written with a minus sign rather than being left out.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtTrosak.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE on the 3100 line equals DUGUJE on the 4000 line of the same Z.
                        ' For example, 3 × 2.50 plus 1 × 4.00 gives 11.50 on each.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtTrosak.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is always '' in Trosak, so the cell holds only the apostrophe.
                        j.Item("OIB_PAR") = "'" + dtTrosak.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is the Z value, the same number the FinPregled lines of that
                        ' till and day carry.
                        j.Item("BROJ_DOK") = "'" + dtTrosak.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the day's date.
                        j.Item("DATUM_DOK") = dtTrosak.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the same date.
                        j.Item("DATUM_DOS") = dtTrosak.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the Z's MT.
                        j.Item("RADNA_JEDINICA") = dtTrosak.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK20 on every Trosak line.
                        j.Item("VRSTA_KNJIZENJA") = dtTrosak.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is copied as the empty string the query returns.
                        j.Item("SIFRA_KNJIGE") = dtTrosak.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM and SIFRA_KNJIGE are empty in this query, so their cells are
                        ' blank.
                        j.Item("DATUM") = dtTrosak.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0" on every Trosak line.
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtTrosak.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dtTrosak.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtTrosak.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtTrosak.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtTrosak.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dtTrosak.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtTrosak.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dtTrosak.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtTrosak.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtTrosak.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO is "0" because the query returns NEPRIZN_TROSAK as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtTrosak.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next

                    ' No file and no message when every Z fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the Trosak export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " Trosak.xls". With the same MT and dates as the
                        ' other sections, all files of one run land side by side in the same
                        ' folder.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " Trosak.xls", dtTemp, "Trosak", sResx1) Then
                            ' The box title here is the literal "Trosak", not an ml_string lookup,
                            ' so it does not follow the language setting.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, "Trosak", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' Only the success box is affected; MSI and the later sections still
                            ' run.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA MSI
            If cboVRD.SelectedValue = "MSI" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - MSI
                dtMsi = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR, " & _
                                     "convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS,  " & _
                                     "MT.VanjskiID AS RADNA_JEDINICA, 'VK25' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                                     "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                                     "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK FROM " & _
                                     "(Select x.KONTO, x.Otpremno,x.Datum as Datum1,  'Međ. skl. izlaz MT ' + convert(varchar,x.Otpremno) + ' Dok: ' + convert(varchar,x.RbMedjuskl) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,    sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.RbMedjuskl as " & _
                                     "BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) as DATUM_DOS    from  " & _
                                     "(Select '3100' as KONTO, MedjusklG.Otpremno,MedjusklG.RbMedjuskl,convert(date,MedjusklG.DatumZaklj,104) as Datum,    SUM(MedjusklS.Kolicina * MedjusklS.NC) as Iznos from MedjusklG   inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave where MedjusklG.DatumZaklj between '" + _
                                     Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                     " AND dbo.MedjusklG.Zakljuceno = 1 AND dbo.MedjusklG.Storno=0 AND dbo.MedjusklG.Ulaz = 0 " & _
                                     " group by MedjusklG.Otpremno,MedjusklG.RbMedjuskl,MedjusklG.DatumZaklj)x   " & _
                                     " group by  x.KONTO,x.Otpremno,x.RbMedjuskl,x.Datum" & _
                                     " UNION ALL " & _
                                     " Select x.KONTO, x.Otpremno,x.Datum as Datum1, " & _
                                     "'Međ. skl. izlaz MT ' + convert(varchar,x.Otpremno) + ' Dok: ' + convert(varchar,x.RbMedjuskl) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,   " & _
                                     "0 as POTRAZUJE, '' OIB_PAR,  x.RbMedjuskl as BROJ_DOK,   " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) as DATUM_DOS   " & _
                                     "from " & _
                                     "(Select '5710' as KONTO, MedjusklG.Otpremno,MedjusklG.RbMedjuskl,convert(date,MedjusklG.DatumZaklj,104) as Datum,   " & _
                                     "SUM(MedjusklS.Kolicina * MedjusklS.NC) as Iznos from MedjusklG  " & _
                                     "inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                     " where MedjusklG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                     " AND dbo.MedjusklG.Zakljuceno = 1 AND dbo.MedjusklG.Storno=0 AND dbo.MedjusklG.Ulaz = 0 " & _
                                     " group by MedjusklG.Otpremno,MedjusklG.RbMedjuskl,MedjusklG.DatumZaklj)x   " & _
                                     " group by  x.KONTO,x.Otpremno,x.RbMedjuskl,x.Datum)y " & _
                                     " inner join MT on MT.MT = y.Otpremno" & _
                                     " where y.otpremno=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                     " ORDER BY y.Otpremno,y.Datum1,y.BROJ_DOK,y.KONTO", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtMsi.Rows.Count > 0 Then

                    ' MSI takes transfer documents from MedjusklG that are closed (Zakljuceno =
                    ' 1), not cancelled (Storno = 0) and outgoing (Ulaz = 0), dated by DatumZaklj.
                    ' Per Otpremno, RbMedjuskl and day it credits 3100 and debits 5710 with
                    ' SUM(MedjusklS.Kolicina * MedjusklS.NC). Both the MT filter and the join with
                    ' MT use Otpremno, so picking an MT gives the documents it sends. Example: a
                    ' document with lines of 10 × 4.00 gives a 3100 credit of 40.00 and a 5710
                    ' debit of 40.00. The posting type is VK25.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table. MSI and MSU share VK25 and the same
                    ' pair of accounts, but on opposite sides.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Međ. skl. izlaz MT <Otpremno> Dok: <RbMedjuskl> <dd.MM.yyyy>'. The
                    ' MT named is the sending one.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is DatumZaklj reduced to a date.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is filled on the 5710 line.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is filled on the 3100 line.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' on both lines.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is RbMedjuskl, converted to varchar in the outer SELECT.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the closing date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the closing date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is the VanjskiID of the Otpremno MT, because the join runs on
                    ' Otpremno.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK25, the same value MSU uses.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for MSI.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for MSI.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns are all 0 in the MSI query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in the MSI query.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in the MSI query.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4.
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. It is all "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26.
                    DtTemp.Columns.Add(col27)


                    ' The ORDER BY on Otpremno, Datum1, BROJ_DOK and KONTO keeps the 3100 and 5710
                    ' lines of one document next to each other.
                    For g As Integer = 0 To dtMsi.Rows.Count - 1

                        ' A document whose lines total 0.00 leaves both of its lines out.
                        If dtMsi.Rows(g)("DUGUJE") = 0 And dtMsi.Rows(g)("POTRAZUJE") = 0 Then
                            ' Both lines of a document carry the same sum, so they are kept or
                            ' dropped together.
                            Continue For
                        End If

                        ' A new row for one MSI line.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is 3100 or 5710. The text sort in the ORDER BY puts 3100 first
                        ' within each document.
                        j.Item("KONTO") = dtMsi.Rows(g)("KONTO")
                        ' OPIS names the sending MT and the document number.
                        j.Item("OPIS") = dtMsi.Rows(g)("OPIS")
                        ' DATUM_PP is the closing date.
                        j.Item("DATUM_PP") = dtMsi.Rows(g)("DATUM_PP")
                        ' DUGUJE is filled only on the 5710 line and POTRAZUJE only on the 3100
                        ' line.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtMsi.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE on the 3100 line equals DUGUJE on the 5710 line of the same
                        ' document.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtMsi.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is '' for transfers, so only the apostrophe is written.
                        j.Item("OIB_PAR") = "'" + dtMsi.Rows(g)("OIB_PAR")
                        ' BROJ_DOK here is RbMedjuskl, not an MT or Z value.
                        j.Item("BROJ_DOK") = "'" + dtMsi.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the closing date.
                        j.Item("DATUM_DOK") = dtMsi.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the closing date.
                        j.Item("DATUM_DOS") = dtMsi.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the sending MT (Otpremno).
                        j.Item("RADNA_JEDINICA") = dtMsi.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK25.
                        j.Item("VRSTA_KNJIZENJA") = dtMsi.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is empty.
                        j.Item("SIFRA_KNJIGE") = dtMsi.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is empty.
                        j.Item("DATUM") = dtMsi.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtMsi.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dtMsi.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtMsi.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtMsi.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtMsi.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dtMsi.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtMsi.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dtMsi.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtMsi.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtMsi.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO is "0" because the query returns NEPRIZN_TROSAK as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtMsi.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next

                    ' No file and no message when every document fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the MSI export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " MSI.xls". cboMT.Text names the MT that was
                        ' picked, and with the MT filter on Otpremno that MT is the sender here.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " MSI.xls", dtTemp, "MSI", sResx1) Then
                            ' The box title comes from ml_string 2062.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(2062, "MSI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The success box is withheld; MSU still runs.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA MSU
            If cboVRD.SelectedValue = "MSU" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - MSU
                dtMsu = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR, " & _
                                     "convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS,  " & _
                                     "MT.VanjskiID AS RADNA_JEDINICA, 'VK25' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                                     "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                                     "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK FROM " & _
                                     "(Select x.KONTO, x.Dopremno,x.Datum as Datum1,  'Međ. skl. ulaz MT ' + convert(varchar,x.Dopremno) + ' Dok: ' + convert(varchar,x.RbMedjuskl) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  x.RbMedjuskl as " & _
                                     "BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) as DATUM_DOS    from  " & _
                                     "(Select '3100' as KONTO, MedjusklG.Dopremno,MedjusklG.RbMedjuskl,convert(date,MedjusklG.DatumZaklj,104) as Datum,    SUM(MedjusklS.Kolicina * MedjusklS.NC) as Iznos from MedjusklG   inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave where MedjusklG.DatumZaklj between '" + _
                                     Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                     " AND dbo.MedjusklG.Zakljuceno = 1 AND dbo.MedjusklG.Storno=0 AND dbo.MedjusklG.Ulaz = 1 " & _
                                     " group by MedjusklG.Dopremno,MedjusklG.RbMedjuskl,MedjusklG.DatumZaklj)x   " & _
                                     " group by  x.KONTO,x.Dopremno,x.RbMedjuskl,x.Datum" & _
                                     " UNION ALL " & _
                                     " Select x.KONTO, x.Dopremno,x.Datum as Datum1, " & _
                                     "'Međ. skl. ulaz MT ' + convert(varchar,x.Dopremno) + ' Dok: ' + convert(varchar,x.RbMedjuskl) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,  " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE,   " & _
                                     "sum(x.Iznos) as POTRAZUJE, '' OIB_PAR,  x.RbMedjuskl as BROJ_DOK,   " & _
                                     "convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) as DATUM_DOS   " & _
                                     "from " & _
                                     "(Select '5710' as KONTO, MedjusklG.Dopremno,MedjusklG.RbMedjuskl,convert(date,MedjusklG.DatumZaklj,104) as Datum,   " & _
                                     "SUM(MedjusklS.Kolicina * MedjusklS.NC) as Iznos from MedjusklG  " & _
                                     "inner join MedjusklS on MedjusklG.ID = MedjusklS.IDGlave" & _
                                     " where MedjusklG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                     " AND dbo.MedjusklG.Zakljuceno = 1 AND dbo.MedjusklG.Storno=0 AND dbo.MedjusklG.Ulaz = 1 " & _
                                     " group by MedjusklG.Dopremno,MedjusklG.RbMedjuskl,MedjusklG.DatumZaklj)x   " & _
                                     " group by  x.KONTO,x.Dopremno,x.RbMedjuskl,x.Datum)y " & _
                                     " inner join MT on MT.MT = y.Dopremno" & _
                                     " where y.dopremno=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                     " ORDER BY y.Dopremno,y.Datum1,y.BROJ_DOK,y.KONTO", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtMsu.Rows.Count > 0 Then

                    ' MSU takes closed, not cancelled incoming transfer documents (Ulaz = 1),
                    ' keyed on Dopremno instead of Otpremno. The sides are swapped compared with
                    ' MSI: 3100 is debited and 5710 credited with SUM(Kolicina * NC). Picking an
                    ' MT therefore gives the documents it receives. Example: an incoming document
                    ' with lines of 10 × 4.00 gives a 3100 debit of 40.00 and a 5710 credit of
                    ' 40.00. The posting type is VK25.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Međ. skl. ulaz MT <Dopremno> Dok: <RbMedjuskl> <dd.MM.yyyy>'. The
                    ' MT named is the receiving one.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is DatumZaklj reduced to a date.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is filled on the 3100 line.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is filled on the 5710 line.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' on both lines.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is RbMedjuskl.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the closing date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the closing date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is the VanjskiID of the Dopremno MT.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK25.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for MSU.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for MSU.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns are all 0 in the MSU query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in the MSU query.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in the MSU query.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4.
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. It is all "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26.
                    DtTemp.Columns.Add(col27)


                    ' Rows follow the ORDER BY on Dopremno, Datum1, BROJ_DOK and KONTO, so each
                    ' document's two lines stay together.
                    For g As Integer = 0 To dtMsu.Rows.Count - 1

                        ' A document totalling 0.00 is left out entirely.
                        If dtMsu.Rows(g)("DUGUJE") = 0 And dtMsu.Rows(g)("POTRAZUJE") = 0 Then
                            ' The two lines of a document share one sum, so they are kept or
                            ' dropped together.
                            Continue For
                        End If

                        ' A new row for one MSU line.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is 3100 or 5710; the 3100 line comes first within each document.
                        j.Item("KONTO") = dtMsu.Rows(g)("KONTO")
                        ' OPIS names the receiving MT and the document number.
                        j.Item("OPIS") = dtMsu.Rows(g)("OPIS")
                        ' DATUM_PP is the closing date.
                        j.Item("DATUM_PP") = dtMsu.Rows(g)("DATUM_PP")
                        ' DUGUJE is filled only on the 3100 line here, the opposite side from MSI.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtMsu.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE is filled only on the 5710 line and equals the 3100 debit.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtMsu.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is '' for transfers, so only the apostrophe is written.
                        j.Item("OIB_PAR") = "'" + dtMsu.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is RbMedjuskl.
                        j.Item("BROJ_DOK") = "'" + dtMsu.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the closing date.
                        j.Item("DATUM_DOK") = dtMsu.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the closing date.
                        j.Item("DATUM_DOS") = dtMsu.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the receiving MT (Dopremno).
                        j.Item("RADNA_JEDINICA") = dtMsu.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK25, as in MSI.
                        j.Item("VRSTA_KNJIZENJA") = dtMsu.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is empty.
                        j.Item("SIFRA_KNJIGE") = dtMsu.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is empty.
                        j.Item("DATUM") = dtMsu.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtMsu.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dtMsu.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtMsu.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtMsu.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtMsu.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dtMsu.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtMsu.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dtMsu.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtMsu.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtMsu.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO takes the query's NEPRIZN_TROSAK value of 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtMsu.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next


                    ' No file and no message when every document fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the MSU export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " MSU.xls". With the MT filter on Dopremno, the MT
                        ' in the name is the receiver here.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " MSU.xls", dtTemp, "MSU", sResx1) Then
                            ' The box title comes from ml_string 2061.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(2061, "MSU"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The success box is withheld; Primke still runs.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA Primke
            If cboVRD.SelectedValue = "Primke" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - Primke
                dtPrimke = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR, " & _
                                        "convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS,  " & _
                                        " y.RADNA_JEDINICA, y.VRSTA_KNJIZENJA, y.SIFRA_KNJIGE,  " & _
                                        "y.DATUM, y.OSNOVICA25,y.POREZ25,  " & _
                                        "y.OSNOVICA23, y.POREZ23,  " & _
                                        "y.OSNOVICA10, y.POREZ10,y.OSNOVICA5,y.POREZ5,  " & _
                                        "y.OSNOVICA0,y.NEOPOREZIVO,y.NEPRIZN_TROSAK  " & _
                                        "FROM   " & _
                                        " (Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + ' ' + " & _
                                        "convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        " convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOS,    " & _
                                        " MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM,  " & _
                                        " 0 AS OSNOVICA25,0 AS POREZ25,  0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS " & _
                                        "OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,  0 AS NEPRIZN_TROSAK from    " & _
                                        "(Select '3100' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkeS.Kolicina * PrimkeS.NC) as Iznos from PrimkeG    " & _
                                        " inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave   " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID   where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + _
                                        "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "' AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND dbo.Adresar.VrstaObveznika = 1  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x     " & _
                                        " inner join MT on x.MT = MT.MT group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK," & _
                                        "  convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from   (Select '1400' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke, convert(date,PrimkeG.DatumZaklj,104) as Datum,   SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        " from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID and PrimkePretPorez.Stopa<>-1 " & _
                                        " INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        " where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + _
                                        "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "' AND dbo.PrimkeG.Zakljuceno = 1 " & _
                                        "AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa = 25 AND dbo.Adresar.VrstaObveznika = 1  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x     " & _
                                        " inner join MT on x.MT = MT.MT group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + ' ' + convert(varchar(10),x.Datum,104) as OPIS," & _
                                        "   convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK," & _
                                        "   convert(varchar(10),x.Datum,104) as DATUM_DOK,   convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE," & _
                                        "  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & _
                                        " 0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '1405' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa=10 AND dbo.Adresar.VrstaObveznika = 1  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x     " & _
                                        " inner join MT on x.MT = MT.MT group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + ' ' + convert(varchar(10),x.Datum,104) as OPIS," & _
                                        "   convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '1404' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa=13 " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x     " & _
                                        " inner join MT on x.MT = MT.MT group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL  " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        " convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '1406' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa = 5 AND dbo.Adresar.VrstaObveznika = 1 group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x  " & _
                                        "  inner join MT on x.MT = MT.MT group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL  " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + ' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, x.Iznos as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '4002' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    PrimkePretPorez.Osnovica as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND dbo.Adresar.VrstaObveznika = 1 and PrimkePretPorez.Stopa=-1  " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,PrimkePretPorez.Osnovica)x     " & _
                                        "inner join MT on x.MT = MT.MT  " & _
                                        "group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,x.Iznos,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1, 'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE, SUM(x.Iznos) as POTRAZUJE, x.PB as OIB_PAR,  max(x.Otpremnica) as BROJ_DOK,     " & _
                                        " convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.DatumDos,104) as DATUM_DOS,  MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, 'U00001' AS SIFRA_KNJIGE,  convert(varchar(10),x.Datum,104) AS DATUM, " & _
                                        "SUM(x.osn25) AS OSNOVICA25,SUM(x.por25) AS POREZ25,  0 AS OSNOVICA23, 0 AS POREZ23,  " & _
                                        "SUM(x.osn10) AS OSNOVICA10, SUM(x.por10) AS POREZ10,SUM(x.osn5) AS OSNOVICA5,SUM(x.por5) AS POREZ5,  " & _
                                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,SUM(x.neprt) AS NEPRIZN_TROSAK  FROM  " & _
                                        " (SELECT a.Konto,a.mt,a.brojprimke,a.datum, SUM(a.Uk + a.Porez + a.Amb) AS Iznos,a.DatumDos,  SUM(a.Osn25) AS osn25, " & _
                                        "SUM(a.Por25) AS por25,SUM(a.Osn10) AS osn10,SUM(a.Por10) AS por10,  SUM(a.osn5) AS osn5,SUM(a.por5) AS por5, SUM(a.NeprT) AS neprt, a.PB,MAX(a.otpremnica) otpremnica   " & _
                                        "FROM    " & _
                                        "(SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica)  " & _
                                        "Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "sum(PrimkeS.Kolicina*PrimkeS.NC) as Uk, 0 AS Porez, 0 AS " & _
                                        "Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB " & _
                                        " from PrimkeG " & _
                                        "INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave    " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = " & _
                                        "Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + _
                                         "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna, " & _
                                        "Adresar.PB    " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) " & _
                                        "Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos, " & _
                                        "0 AS Uk,   sum(PrimkePretPorez.Porez) as Porez, 0 AS Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 " & _
                                        "AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna, Adresar.PB    " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) " & _
                                        "Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "0 AS Uk,0 AS Porez,(PrimkePretPorez.Osnovica) as Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 AS " & _
                                        "Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   AND dbo.PrimkePretPorez.stopa=-1    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB  " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "0 AS Uk,0 AS Porez,0 AS Amb,sum(PrimkePretPorez.Osnovica) as Osn25,  sum(PrimkePretPorez.Porez) AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   AND dbo.PrimkePretPorez.stopa=25    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "0 AS Uk,0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  sum(PrimkePretPorez.Osnovica) AS Osn10,sum(PrimkePretPorez.Porez) AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   AND (dbo.PrimkePretPorez.stopa=10 or dbo.PrimkePretPorez.stopa=13)    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "0 AS Uk,0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  0 AS Osn10,0 AS Por10,sum(PrimkePretPorez.Osnovica) AS Osn5,sum(PrimkePretPorez.Porez) AS Por5,0 AS NeprT, Adresar.PB " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   AND dbo.PrimkePretPorez.stopa=5    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2200' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        "0 AS Uk,0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,(PrimkePretPorez.Osnovica) AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 1   AND dbo.PrimkePretPorez.stopa=-1    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB)a    " & _
                                        "GROUP BY a.KONTO,a.MT,a.BrojPrimke,a.Datum,a.DatumDos,a.PB)x   " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT    " & _
                                        "group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,x.DatumDos,mt.VanjskiID,x.PB  " & _
                                        "UNION ALL Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS, " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '3100' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkeS.Kolicina * PrimkeS.NC) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "inner join PrimkeS on PrimkeG.ID = PrimkeS.IDGlave  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND dbo.Adresar.VrstaObveznika = 2  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x     INNER JOIN dbo.MT ON x.MT = mt.MT  group by " & _
                                        " x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '1408' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                         " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa = 25 AND dbo.Adresar.VrstaObveznika = 2  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x      " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT  group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '14080' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa = 10 AND dbo.Adresar.VrstaObveznika = 2  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x      " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT   " & _
                                        "group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, sum(x.Iznos) as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '14081' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    SUM(PrimkePretPorez.Porez) as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND PrimkePretPorez.Stopa = 5 AND dbo.Adresar.VrstaObveznika = 2  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj)x      " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT   " & _
                                        "group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1,  'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,    " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, x.Iznos as DUGUJE,    0 as POTRAZUJE, '' OIB_PAR,  convert(varchar,x.BrojPrimke) as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOS,     MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  '' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,   " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK  " & _
                                        "from  (Select '4002' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,convert(date,PrimkeG.DatumZaklj,104) as Datum,    PrimkePretPorez.Osnovica as Iznos  " & _
                                        "from PrimkeG    " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID  " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID  " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0 AND dbo.Adresar.VrstaObveznika = 2 and PrimkePretPorez.Stopa=-1  " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,PrimkePretPorez.Osnovica)x      " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT  group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,x.Iznos,mt.VanjskiID  " & _
                                        " UNION ALL   " & _
                                        " Select x.KONTO, x.MT,x.Datum as Datum1, 'Primka MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,convert(varchar,x.BrojPrimke)) + " & _
                                        "' ' + convert(varchar(10),x.Datum,104) as OPIS,   " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_PP, 0 as DUGUJE, SUM(x.Iznos) as POTRAZUJE, x.PB as OIB_PAR,  max(x.Otpremnica) as BROJ_DOK,      " & _
                                        "convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.DatumDos,104) as DATUM_DOS,  MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, 'U00001' AS SIFRA_KNJIGE,  " & _
                                        " convert(varchar(10),x.Datum,104) AS DATUM,SUM(x.osn25) AS OSNOVICA25,SUM(x.por25) AS POREZ25,  0 AS OSNOVICA23, 0 AS POREZ23,  SUM(x.osn10) AS OSNOVICA10, SUM(x.por10) AS POREZ10, " & _
                                        "SUM(x.osn5) AS OSNOVICA5,SUM(x.por5) AS POREZ5,  0 AS OSNOVICA0,0 AS NEOPOREZIVO,SUM(x.neprt) AS NEPRIZN_TROSAK   " & _
                                        " FROM   (SELECT a.Konto,a.mt,a.brojprimke,a.datum, SUM(a.Uk + a.Porez + a.Amb) AS Iznos,a.DatumDos,  SUM(a.Osn25) AS osn25,SUM(a.Por25) AS por25,SUM(a.Osn10) AS osn10,SUM(a.Por10) AS por10,   " & _
                                        " SUM(a.osn5) AS osn5,SUM(a.por5) AS por5, SUM(a.NeprT) AS neprt, a.PB ,MAX(a.otpremnica) otpremnica  " & _
                                        " FROM   (SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,   " & _
                                        " sum(PrimkeS.Kolicina*PrimkeS.NC) as Uk, 0 AS Porez, 0 AS Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        " from PrimkeG " & _
                                        " INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave    " & _
                                        " INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        " where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2   " & _
                                        " group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna, Adresar.PB    " & _
                                        " UNION all    " & _
                                        " SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,0 AS Uk,    " & _
                                        "sum(PrimkePretPorez.Porez) as Porez, 0 AS Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna, Adresar.PB    " & _
                                        "UNION all    " & _
                                        "SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,  0 AS Uk, " & _
                                        "0 AS Porez,(PrimkePretPorez.Osnovica) as Amb,  0 AS Osn25,0 AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2   AND dbo.PrimkePretPorez.stopa=-1    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,  0 AS Uk, " & _
                                        "0 AS Porez,0 AS Amb,sum(PrimkePretPorez.Osnovica) as Osn25,  sum(PrimkePretPorez.Porez) AS Por25,0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2   AND dbo.PrimkePretPorez.stopa=25    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,  0 AS Uk, " & _
                                        "0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  sum(PrimkePretPorez.Osnovica) AS Osn10,sum(PrimkePretPorez.Porez) AS Por10,0 AS Osn5,0 AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2   AND (dbo.PrimkePretPorez.stopa=10 or dbo.PrimkePretPorez.stopa=13)    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,  0 AS Uk, " & _
                                        "0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  0 AS Osn10,0 AS Por10,sum(PrimkePretPorez.Osnovica) AS Osn5,sum(PrimkePretPorez.Porez) AS Por5,0 AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.Adresar.VrstaObveznika = 2   AND dbo.PrimkePretPorez.stopa=5    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB   " & _
                                        "UNION all    " & _
                                        "SELECT '2208' as KONTO, PrimkeG.MT,PrimkeG.BrojPrimke,max(PrimkeG.Otpremnica) Otpremnica,convert(date,PrimkeG.DatumZaklj,104) as Datum,  convert(date,PrimkeG.DatumDospijecaRacuna,104) as DatumDos,  0 AS Uk, " & _
                                        "0 AS Porez,0 AS Amb,0 as Osn25,0 AS Por25,  0 AS Osn10,0 AS Por10,0 AS Osn5,0 AS Por5,(PrimkePretPorez.Osnovica) AS NeprT, Adresar.PB  " & _
                                        "from PrimkeG " & _
                                        "INNER JOIN PrimkePretPorez ON PrimkeG.ID = PrimkePretPorez.ID     " & _
                                        "INNER JOIN Adresar ON PrimkeG.PartnerID = Adresar.ID    " & _
                                        "where PrimkeG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        "  AND dbo.PrimkeG.Zakljuceno = 1 AND dbo.PrimkeG.Storno=0  AND dbo.PrimkePretPorez.stopa=-1    " & _
                                        "group by PrimkeG.MT,PrimkeG.BrojPrimke,PrimkeG.DatumZaklj,Primkeg.DatumDospijecaRacuna,PrimkePretPorez.Osnovica, Adresar.PB)a    " & _
                                        "GROUP BY a.KONTO,a.MT,a.BrojPrimke,a.Datum,a.DatumDos,a.PB)x   " & _
                                        "INNER JOIN dbo.MT ON x.MT = mt.MT    " & _
                                        "where x.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                        "group by  x.KONTO,x.MT,convert(varchar,x.BrojPrimke),x.Datum,x.DatumDos,mt.VanjskiID,x.PB)y   " & _
                                        " where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                        " ORDER BY y.MT,y.Datum1,y.BROJ_DOK,y.KONTO ", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtPrimke.Rows.Count > 0 Then

                    ' Primke posts closed, not cancelled receipts from PrimkeG, dated by
                    ' DatumZaklj, in two blocks split by Adresar.VrstaObveznika. For value 1 the
                    ' goods at SUM(PrimkeS.Kolicina * PrimkeS.NC) are debited to 3100, the input
                    ' tax to 1400 (Stopa 25), 1405 (10), 1404 (13) and 1406 (5), and each Stopa -1
                    ' Osnovica to 4002. The whole receipt is credited to 2200 as Uk + Porez + Amb.
                    ' Uk is the goods at cost, Porez is all PrimkePretPorez tax, and Amb is the
                    ' Stopa -1 Osnovica. For value 2 the same pattern uses 3100, 1408 (25), 14080
                    ' (10), 14081 (5), 4002 and 2208. Example: goods 800.00, 25% tax 200.00 and a
                    ' Stopa -1 Osnovica of 10.00 give debits of 800.00 on 3100, 200.00 on 1400 and
                    ' 10.00 on 4002, and a 2200 credit of 1010.00. That credit line carries
                    ' OSNOVICA25 and POREZ25, Adresar.PB, the due date and SIFRA_KNJIGE U00001.
                    ' The posting type is VK11.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table. Only the tax-column choice in the
                    ' loop differs for this section.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Primka MT <MT> Dok: <BrojPrimke> <dd.MM.yyyy>' on every line of a
                    ' receipt, including the supplier credit line. This text ties the lines
                    ' together even where BROJ_DOK differs.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is the receipt's DatumZaklj as dd.MM.yyyy.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' On the 3100 line, DUGUJE is SUM(PrimkeS.Kolicina * PrimkeS.NC), so 40 ×
                    ' 20.00 gives 800.00. On the input-tax lines it is the summed
                    ' PrimkePretPorez.Porez for that rate.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' Example: a partner with VrstaObveznika 1, goods of 400.00 and one Stopa 5
                    ' row with 20.00 tax. The debits are 3100 400.00 and 1406 20.00, and the 2200
                    ' credit is 420.00.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR comes from Adresar.PB of PrimkeG.PartnerID. The credit parts group
                    ' by PB, so each credit line carries a single value.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' The debit lines use BrojPrimke converted to varchar. The credit line uses
                    ' MAX(PrimkeG.Otpremnica), converted in the outer SELECT.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK is the closing date on every line of a receipt.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' On the credit line, DATUM_DOS is DatumDospijecaRacuna converted with style
                    ' 104, for example 15.04.2015 for a receipt closed on 16.03.2015 with that due
                    ' date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is MT.VanjskiID, joined inside each part of the query. The
                    ' outer SELECT does not join MT again.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is 'VK11', set inside each part.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is 'U00001' on the credit line and '' on the debit lines.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is the closing date on the credit line and '' on the debits.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' OSNOVICA25 is SUM(PrimkePretPorez.Osnovica) of the Stopa 25 rows, filled on
                    ' the credit line only.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is SUM(Porez) of those rows. It matches the 1400 debit in the first
                    ' block or the 1408 debit in the second.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 in every part of the Primke query.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 in every part as well.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 holds the Stopa 10 and Stopa 13 bases together, because the
                    ' credit part selects stopa=10 or stopa=13. The loop moves them to the 13 pair
                    ' from 2014 on.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 holds the Stopa 10 and 13 taxes together, handled by the same year
                    ' rule.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is the Stopa 5 base on the credit line.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is the Stopa 5 tax. It matches the 1406 or 14081 debit.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 in every part.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 in every part.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' No Primke query column feeds OSNOVICA13 directly; the loop fills it from
                    ' OSNOVICA10 when the start year is after 2013.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' Likewise, POREZ13 is filled from POREZ10 under the same start-year rule.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO is declared like in every section, so the layout stays the same
                    ' even though Primke leaves it empty.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4. In this file only the credit line fills it.
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. In this file it is filled on the credit
                    ' line only.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    ' OSNOVICA13 is index 24. It is filled here from 2014 on.
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26. It is an empty string in this file.
                    DtTemp.Columns.Add(col27)


                    ' Rows keep the order MT, Datum1, BROJ_DOK, KONTO from the query.
                    For g As Integer = 0 To dtPrimke.Rows.Count - 1

                        ' A receipt part that sums to 0.00 is left out. For example, a receipt
                        ' with no Stopa 5 tax produces no 1406 line at all, because that part
                        ' returns no row.
                        If dtPrimke.Rows(g)("DUGUJE") = 0 And dtPrimke.Rows(g)("POTRAZUJE") = 0 Then
                            ' Dropping a line here does not touch the other lines of the same
                            ' receipt. A receipt whose goods total 0.00 can still show its tax
                            ' debits and its credit.
                            Continue For
                        End If

                        ' A new row for one Primke line.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is one of the SQL literals 3100, 1400, 1404, 1405, 1406, 1408,
                        ' 14080, 14081, 4002, 2200 or 2208.
                        j.Item("KONTO") = dtPrimke.Rows(g)("KONTO")
                        ' OPIS carries the receipt number even on the credit line, whose BROJ_DOK
                        ' is Otpremnica.
                        j.Item("OPIS") = dtPrimke.Rows(g)("OPIS")
                        ' DATUM_PP is the closing date.
                        j.Item("DATUM_PP") = dtPrimke.Rows(g)("DATUM_PP")
                        ' DUGUJE is filled on the 3100, tax and 4002 lines. POTRAZUJE is filled
                        ' only on the 2200 or 2208 line.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtPrimke.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE of the credit line is SUM(Uk + Porez + Amb). Every tax row of
                        ' the receipt counts in Porez, whatever its Stopa.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtPrimke.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is Adresar.PB on the 2200 and 2208 credit lines and '' on every
                        ' debit line.
                        j.Item("OIB_PAR") = "'" + dtPrimke.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is MAX(Otpremnica) on the credit line and BrojPrimke on the
                        ' debit lines. When the two numbers differ, sorting on BROJ_DOK can place
                        ' a receipt's credit line away from its debits.
                        j.Item("BROJ_DOK") = "'" + dtPrimke.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the closing date on every line.
                        j.Item("DATUM_DOK") = dtPrimke.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is DatumDospijecaRacuna on the credit line and the closing
                        ' date on the debit lines.
                        j.Item("DATUM_DOS") = dtPrimke.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of PrimkeG.MT.
                        j.Item("RADNA_JEDINICA") = dtPrimke.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK11, the same as Povrat and Otpis.
                        j.Item("VRSTA_KNJIZENJA") = dtPrimke.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is U00001 only on the credit line and empty on the debits.
                        ' The same goes for DATUM.
                        j.Item("SIFRA_KNJIGE") = dtPrimke.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is the closing date on the credit line and empty on the debits.
                        j.Item("DATUM") = dtPrimke.Rows(g)("DATUM")
                        ' OSNOVICA25 and POREZ25 are summed from the Stopa 25 PrimkePretPorez rows
                        ' and appear only on the credit line.
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtPrimke.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is filled on the credit line only, and is not affected by the
                        ' year rule.
                        j.Item("POREZ25") = String.Format("{0:n2}", dtPrimke.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0", as in every section.
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtPrimke.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtPrimke.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' The query puts Stopa 10 and Stopa 13 together into OSNOVICA10 and
                        ' POREZ10. The year of the start date decides which column pair receives
                        ' them. Before 2014 they go here; from 2014 on they go to OSNOVICA13 and
                        ' POREZ13, and these two cells are written as empty strings rather than
                        ' "0". Only dtpOd counts: a run from 15.12.2013 to 15.01.2014 puts even
                        ' the January amounts here.
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", If(Year(dtpOd.Value) < 2014, dtPrimke.Rows(g)("OSNOVICA10").ToString(), "")).Replace(",", ".")
                        ' POREZ10 follows the same start-year rule as OSNOVICA10.
                        j.Item("POREZ10") = String.Format("{0:n2}", If(Year(dtpOd.Value) < 2014, dtPrimke.Rows(g)("POREZ10").ToString(), "")).Replace(",", ".")
                        ' OSNOVICA5 and POREZ5 come from the Stopa 5 rows and are not affected by
                        ' the year switch.
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtPrimke.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is copied as returned, independent of dtpOd.
                        j.Item("POREZ5") = String.Format("{0:n2}", dtPrimke.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtPrimke.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0" in Primke.
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtPrimke.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is written as "0" here as in every section.
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' This is the other half of the year switch: a start year of 2014 or later
                        ' moves the combined 10/13 amounts here, and earlier years leave these
                        ' cells empty. Example: with dtpOd in 2015, a receipt with 100.00 at Stopa
                        ' 13 and 13.00 tax has OSNOVICA13 100.00, POREZ13 13.00, and OSNOVICA10
                        ' and POREZ10 empty.
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", If(Year(dtpOd.Value) > 2013, dtPrimke.Rows(g)("OSNOVICA10").ToString(), "")).Replace(",", ".")
                        ' POREZ13 follows the same start-year rule as OSNOVICA13.
                        j.Item("POREZ13") = String.Format("{0:n2}", If(Year(dtpOd.Value) > 2013, dtPrimke.Rows(g)("POREZ10").ToString(), "")).Replace(",", ".")
                        ' PROLAZNO is written empty in this section. Every other section writes a
                        ' number there.
                        j.Item("PROLAZNO") = ""

                        ' The row is added after every cell is set, including the year-dependent
                        ' ones.
                        dtTemp.Rows.Add(j)

                    Next


                    ' No file and no message when every line fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the Primke export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " Primke.xls". Because the year rule looks only at
                        ' dtpOd, files for the same MT can differ in layout use depending on where
                        ' the period starts.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " Primke.xls", dtTemp, "Primke", sResx1) Then
                            ' The box title here is the literal "Primke", not an ml_string lookup.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, "Primke", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The success box is withheld; Povrat still runs.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA POVRAT
            If cboVRD.SelectedValue = "Povrat" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - Povrat
                dtPovrat = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR, " & _
                                        "convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS,  " & _
                                        "MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                                        "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                                        "0 AS OSNOVICA23, 0 AS POREZ23,  " & _
                                        "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  " & _
                                        "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK " & _
                                        "FROM (Select x.KONTO, x.MT,x.Datum as Datum1,  'Povrat MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,x.BrojPovrata) + ' ' + " & _
                                        "convert(varchar(10),x.Datum,104) as OPIS,   convert(varchar(10),x.Datum,104) as DATUM_PP, -sum(x.Iznos) as DUGUJE,    " & _
                                        "0 as POTRAZUJE, '' OIB_PAR,  x.BrojPovrata as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) " & _
                                        "as DATUM_DOS    from  (Select '3100' as KONTO, PovratG.MT,PovratG.BrojPovrata,convert(date,PovratG.DatumZaklj,104) as Datum,    SUM(PovratS.Kolicina * PovratS.NC) as Iznos from PovratG   inner " & _
                                        "join PovratS on PovratG.ID = PovratS.IDGlave where PovratG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                        " AND dbo.PovratG.Zakljuceno = 1 AND dbo.PovratG.Storno=0 " & _
                                        " group by PovratG.MT,PovratG.BrojPovrata,PovratG.DatumZaklj)x   " & _
                                        " group by  x.KONTO,x.MT,x.BrojPovrata,x.Datum)y " & _
                                        " inner join MT on MT.MT = y.MT" & _
                                        " where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                        " ORDER BY y.MT,y.Datum1,y.BROJ_DOK,y.KONTO", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtPovrat.Rows.Count > 0 Then

                    ' Povrat writes one line per closed, not cancelled PovratG document, dated by
                    ' DatumZaklj. The line is on 3100 with DUGUJE = -SUM(PovratS.Kolicina *
                    ' PovratS.NC), so an ordinary return shows as a negative debit. Example: 2 ×
                    ' 5.00 gives DUGUJE -10.00. This file holds only that 3100 side, and POTRAZUJE
                    ' is always 0. The posting type is VK11.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Povrat MT <MT> Dok: <BrojPovrata> <dd.MM.yyyy>'.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is DatumZaklj as dd.MM.yyyy.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is the negated SUM(Kolicina * NC), so an ordinary return is below
                    ' zero.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is the constant 0 for every Povrat line.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' for every Povrat line.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is BrojPovrata converted to varchar.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the closing date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the closing date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is MT.VanjskiID joined on PovratG.MT.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK11.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for Povrat.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for Povrat.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns are all 0 in the Povrat query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in the Povrat query.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in the Povrat query.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    ' DUGUJE is index 3. It is the only non-zero amount in this file.
                    DtTemp.Columns.Add(col4)
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. It is all "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26.
                    DtTemp.Columns.Add(col27)


                    ' Rows follow MT, Datum1, BROJ_DOK, KONTO. Because each document has a single
                    ' line, this amounts to date and document order per MT.
                    For g As Integer = 0 To dtPovrat.Rows.Count - 1

                        ' Since POTRAZUJE is always 0 here, a document is left out exactly when
                        ' its lines total 0.00.
                        If dtPovrat.Rows(g)("DUGUJE") = 0 And dtPovrat.Rows(g)("POTRAZUJE") = 0 Then
                            ' A document with a negative total passes the test and is written.
                            ' Only an exact 0.00 is skipped.
                            Continue For
                        End If

                        ' A new row for one return document.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is always the literal 3100 in this section.
                        j.Item("KONTO") = dtPovrat.Rows(g)("KONTO")
                        ' OPIS names the MT and BrojPovrata.
                        j.Item("OPIS") = dtPovrat.Rows(g)("OPIS")
                        ' DATUM_PP is the closing date.
                        j.Item("DATUM_PP") = dtPovrat.Rows(g)("DATUM_PP")
                        ' The minus sign from the query is kept in the text: -10,00 is written as
                        ' -10.00.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtPovrat.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE is "0" on every Povrat line.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtPovrat.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is '' here, so only the apostrophe is written.
                        j.Item("OIB_PAR") = "'" + dtPovrat.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is BrojPovrata.
                        j.Item("BROJ_DOK") = "'" + dtPovrat.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the closing date.
                        j.Item("DATUM_DOK") = dtPovrat.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the closing date.
                        j.Item("DATUM_DOS") = dtPovrat.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the document's MT.
                        j.Item("RADNA_JEDINICA") = dtPovrat.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK11.
                        j.Item("VRSTA_KNJIZENJA") = dtPovrat.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is empty.
                        j.Item("SIFRA_KNJIGE") = dtPovrat.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is empty.
                        j.Item("DATUM") = dtPovrat.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtPovrat.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dtPovrat.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtPovrat.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtPovrat.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtPovrat.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dtPovrat.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtPovrat.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dtPovrat.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtPovrat.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtPovrat.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO is "0" because the query returns NEPRIZN_TROSAK as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtPovrat.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next


                    ' No file and no message when every document totals zero.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the Povrat export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " Povrat.xls", for example "C:\Izvoz\MT 3 od
                        ' 01.03.2015 do 31.03.2015 Povrat.xls".
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " Povrat.xls", dtTemp, "Povrat", sResx1) Then
                            ' The box title comes from ml_string 1997.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(1997, "Povrat"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The success box is withheld; Otpis still runs.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'PROVJERA PODATAKA OTPIS
            If cboVRD.SelectedValue = "Otpis" Or cboVRD.SelectedValue = "*" Then
                'SELEKTIRANJE PODATAKA - MT - Otpis
                dtOtpis = SelectResult(" SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR, " & _
                                       "convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS,  " & _
                                       "MT.VanjskiID AS RADNA_JEDINICA, 'VK11' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE,  " & _
                                       "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25,  " & _
                                       "0 AS OSNOVICA23, 0 AS POREZ23,  " & _
                                       "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5,  " & _
                                       "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK " & _
                                       "FROM (Select x.KONTO, x.MT,x.Datum as Datum1,  'Otpis MT ' + convert(varchar,x.MT) + ' Dok: ' + convert(varchar,x.BrojOtpisa) + ' ' + " & _
                                       "convert(varchar(10),x.Datum,104) as OPIS,   convert(varchar(10),x.Datum,104) as DATUM_PP, -sum(x.Iznos) as DUGUJE,    " & _
                                       "0 as POTRAZUJE, '' OIB_PAR,  x.BrojOtpisa as BROJ_DOK,    convert(varchar(10),x.Datum,104) as DATUM_DOK,  convert(varchar(10),x.Datum,104) " & _
                                       "as DATUM_DOS    from  (Select '3100' as KONTO, OtpisG.MT,OtpisG.BrojOtpisa,convert(date,OtpisG.DatumZaklj,104) as Datum,    SUM(OtpisS.Kolicina * OtpisS.NC) as Iznos from OtpisG   inner " & _
                                       "join OtpisS on OtpisG.ID = OtpisS.IDGlave where OtpisG.DatumZaklj between '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "'" & _
                                       " AND dbo.OtpisG.Zakljuceno = 1 AND dbo.OtpisG.Storno=0 " & _
                                       " group by OtpisG.MT,OtpisG.BrojOtpisa,OtpisG.DatumZaklj)x   " & _
                                       " group by  x.KONTO,x.MT,x.BrojOtpisa,x.Datum)y " & _
                                       " inner join MT on MT.MT = y.MT" & _
                                       " where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                                       " ORDER BY y.MT,y.Datum1,y.BROJ_DOK,y.KONTO", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dtOtpis.Rows.Count > 0 Then

                    ' Otpis follows the Povrat pattern, using OtpisG and OtpisS. There is one 3100
                    ' line per closed, not cancelled document, with DUGUJE = -SUM(Kolicina * NC),
                    ' so 4 × 1.25 is written as -5.00. Only that side appears in the file. The
                    ' posting type is VK11.
                    Dim dtTemp As New DataTable
                    ' The layout matches the FinPregled table.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is 'Otpis MT <MT> Dok: <BrojOtpisa> <dd.MM.yyyy>'.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is DatumZaklj as dd.MM.yyyy.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is the negated SUM(Kolicina * NC) of the write-off.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is the constant 0 for every Otpis line.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is '' for every Otpis line.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is BrojOtpisa converted to varchar.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK repeats the closing date.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS repeats the closing date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is MT.VanjskiID joined on OtpisG.MT.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK11.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for Otpis.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for Otpis.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns are all 0 in the Otpis query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in the Otpis query.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in the Otpis query.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    ' DUGUJE is index 3. It is the only non-zero amount in this file.
                    DtTemp.Columns.Add(col4)
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. It is all "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26.
                    DtTemp.Columns.Add(col27)


                    ' There is one line per document, in MT, date and BrojOtpisa order.
                    For g As Integer = 0 To dtOtpis.Rows.Count - 1

                        ' A document whose lines total 0.00 is left out.
                        If dtOtpis.Rows(g)("DUGUJE") = 0 And dtOtpis.Rows(g)("POTRAZUJE") = 0 Then
                            ' Only a total of exactly 0.00 is skipped. A negative total, as from 4
                            ' × 1.25, is written.
                            Continue For
                        End If

                        ' A new row for one write-off document.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is always the literal 3100 in this section.
                        j.Item("KONTO") = dtOtpis.Rows(g)("KONTO")
                        ' OPIS names the MT and BrojOtpisa.
                        j.Item("OPIS") = dtOtpis.Rows(g)("OPIS")
                        ' DATUM_PP is the closing date.
                        j.Item("DATUM_PP") = dtOtpis.Rows(g)("DATUM_PP")
                        ' The minus sign is kept, as in Povrat.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dtOtpis.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE is "0" on every Otpis line.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dtOtpis.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is '' here, so only the apostrophe is written.
                        j.Item("OIB_PAR") = "'" + dtOtpis.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is BrojOtpisa.
                        j.Item("BROJ_DOK") = "'" + dtOtpis.Rows(g)("BROJ_DOK")
                        ' DATUM_DOK is the closing date.
                        j.Item("DATUM_DOK") = dtOtpis.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS is the closing date.
                        j.Item("DATUM_DOS") = dtOtpis.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the document's MT.
                        j.Item("RADNA_JEDINICA") = dtOtpis.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK11.
                        j.Item("VRSTA_KNJIZENJA") = dtOtpis.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is empty.
                        j.Item("SIFRA_KNJIGE") = dtOtpis.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is empty.
                        j.Item("DATUM") = dtOtpis.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dtOtpis.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dtOtpis.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dtOtpis.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dtOtpis.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dtOtpis.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dtOtpis.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dtOtpis.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dtOtpis.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dtOtpis.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dtOtpis.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO is "0" because the query returns NEPRIZN_TROSAK as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dtOtpis.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next

                    ' No file and no message when every document totals zero.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the Otpis export.
                        Dim sResx1 As String = ""
                        ' The file name ends in " Otpis.xls", for example "C:\Izvoz\MT 3 od
                        ' 01.03.2015 do 31.03.2015 Otpis.xls".
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " Otpis.xls", dtTemp, "Otpis", sResx1) Then
                            ' The box title comes from ml_string 580.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(580, "Otpis"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' The success box is withheld; Fakturirano still runs.
                            greskaExporta = True
                        End If
                    End If

                End If

            End If

            'SELEKTIRANJE PODATAKA - Fakturirano
            If cboVRD.SelectedValue = ml_string(2420, "Fakturirano") Or cboVRD.SelectedValue = "*" Then

                ' This section is the only one whose key is matched against ml_string(2420,
                ' "Fakturirano") instead of a fixed literal, so the cboVRD value for it has to
                ' match the translated text. The query takes MPRGlava rows with a non-zero
                ' BrojFakture, dated by DatumFakture, that have an MPRPlacanja line with
                ' IDPlacanja 8. The WHERE on rp.IDPlacanja drops rows without such a line, even
                ' though the joins are LEFT JOINs. Per MT and BrojFakture it debits 1201 with that
                ' payment's sum, carrying MAX(Adresar.PB) of the Kupac, and credits
                ' MAX(VrstePlacanja.Konto) with the same sum. Receipts sharing one BrojFakture
                ' within an MT become one pair dated by the latest DatumFakture. Example: two
                ' receipts on invoice 57 paying 60.00 and 40.00 this way give a 1201 debit of
                ' 100.00 and a credit of 100.00. Kasa is fixed at 0 and the posting type is VK14.
                dt1010 = SelectResult("SELECT y.KONTO,y.OPIS,y.DATUM_PP,y.DUGUJE,y.POTRAZUJE,y.OIB_PAR,convert(varchar,y.BROJ_DOK) as BROJ_DOK,y.DATUM_DOK,y.DATUM_DOS, " & vbLf & _
                     "MT.VanjskiID AS RADNA_JEDINICA, 'VK14' AS VRSTA_KNJIZENJA, '' AS SIFRA_KNJIGE, " & vbLf & _
                     "'' AS DATUM, 0 AS OSNOVICA25,0 AS POREZ25, " & vbLf & _
                     "0 AS OSNOVICA23, 0 AS POREZ23, " & vbLf & _
                     "0 AS OSNOVICA10, 0 AS POREZ10,0 AS OSNOVICA5,0 AS POREZ5, " & vbLf & _
                     "0 AS OSNOVICA0,0 AS NEOPOREZIVO,0 AS NEPRIZN_TROSAK " & vbLf & _
                     "FROM ( " & vbLf & _
                     "SELECT '1201' konto ,rg.mt,0 kasa,MAX(rg.DatumFakture) Datum1 ,'Fakturirano za MT '+convert(varchar,rg.MT) opis, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_PP, sum(rp.Iznos) as DUGUJE, " & vbLf & _
                     "0 as POTRAZUJE, max(a.pb) OIB_PAR,  rg.BrojFakture as BROJ_DOK, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_DOK, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_DOS " & vbLf & _
                     "FROM dbo.MPRGlava rg " & vbLf & _
                     "LEFT JOIN dbo.MPRPlacanja rp ON rg.id=rp.ID " & vbLf & _
                     "LEFT JOIN dbo.Adresar a ON rg.Kupac =a.ID " & vbLf & _
                     "WHERE rp.IDPlacanja =8 AND rg.BrojFakture <>0 AND rg.DatumFakture BETWEEN '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "' " & vbLf & _
                     "GROUP BY rg.mt,rg.BrojFakture " & vbLf & _
                     "UNION ALL " & vbLf & _
                     "SELECT  MAX(vp.Konto) konto ,rg.mt,0 kasa,MAX(rg.DatumFakture) Datum1 ,'Fakturirano za MT '+convert(varchar,rg.MT) opis, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_PP, 0 as DUGUJE, " & vbLf & _
                     "sum(rp.Iznos) as POTRAZUJE, '' OIB_PAR,  rg.BrojFakture as BROJ_DOK, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_DOK, " & vbLf & _
                     "convert(varchar(10),MAX(rg.DatumFakture),104) as DATUM_DOS " & vbLf & _
                     "FROM dbo.MPRGlava rg " & vbLf & _
                     "LEFT JOIN dbo.MPRPlacanja rp ON rg.id=rp.ID " & vbLf & _
                     "LEFT JOIN dbo.VrstePlacanja vp ON rp.IDPlacanja =vp.ID " & vbLf & _
                     "LEFT JOIN dbo.Adresar a ON rg.Kupac =a.ID " & vbLf & _
                     "WHERE rp.IDPlacanja =8 AND rg.BrojFakture <>0 AND rg.DatumFakture BETWEEN '" + Format(dtpOd.Value, "yyyy-MM-dd") + "' and '" + Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") + "' " & vbLf & _
                     "GROUP BY rg.mt,rg.BrojFakture ) Y " & vbLf & _
                     "INNER JOIN dbo.MT mt ON y.mt=mt.MT " & vbLf & _
                     " where y.mt=" & CLng(cboMT.SelectedValue) & " or " & CLng(cboMT.SelectedValue) & " =-1 " & _
                     "ORDER BY y.mt,Broj_Dok ,konto DESC ", Nothing, True)
                'PREBACIVANJE PODATAKA U DATATABLE
                If dt1010.Rows.Count > 0 Then

                    ' The layout matches the FinPregled table.
                    Dim dtTemp As New DataTable
                    ' KONTO is '1201' on the debit line, or MAX(VrstePlacanja.Konto) of IDPlacanja
                    ' 8 on the credit line.
                    Dim col1 As New DataColumn("KONTO", GetType(String))
                    ' OPIS is only 'Fakturirano za MT <MT>', with no date or invoice number. Lines
                    ' of different invoices share this text, and BROJ_DOK tells them apart.
                    Dim col2 As New DataColumn("OPIS", GetType(String))
                    ' DATUM_PP is MAX(DatumFakture) of the invoice as dd.MM.yyyy.
                    Dim col3 As New DataColumn("DATUM_PP", GetType(String))
                    ' DUGUJE is the IDPlacanja 8 sum on the 1201 line.
                    Dim col4 As New DataColumn("DUGUJE", GetType(String))
                    ' POTRAZUJE is the same sum on the credit line.
                    Dim col5 As New DataColumn("POTRAZUJE", GetType(String))
                    ' OIB_PAR is MAX(Adresar.PB) of the buyer on the 1201 line.
                    Dim col6 As New DataColumn("OIB_PAR", GetType(String))
                    ' BROJ_DOK is BrojFakture converted to varchar.
                    Dim col7 As New DataColumn("BROJ_DOK", GetType(String))
                    ' DATUM_DOK is the latest DatumFakture of the invoice.
                    Dim col8 As New DataColumn("DATUM_DOK", GetType(String))
                    ' DATUM_DOS is that same latest date.
                    Dim col9 As New DataColumn("DATUM_DOS", GetType(String))
                    ' RADNA_JEDINICA is MT.VanjskiID joined on the receipt's MT.
                    Dim col10 As New DataColumn("RADNA_JEDINICA", GetType(String))
                    ' VRSTA_KNJIZENJA is VK14, as in the till sections.
                    Dim col11 As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                    ' SIFRA_KNJIGE is '' for Fakturirano.
                    Dim col12 As New DataColumn("SIFRA_KNJIGE", GetType(String))
                    ' DATUM is '' for Fakturirano.
                    Dim col13 As New DataColumn("DATUM", GetType(String))
                    ' The tax columns are all 0 in this query.
                    Dim col14 As New DataColumn("OSNOVICA25", GetType(String))
                    ' POREZ25 is 0 here.
                    Dim col15 As New DataColumn("POREZ25", GetType(String))
                    ' OSNOVICA23 is 0 here.
                    Dim col16 As New DataColumn("OSNOVICA23", GetType(String))
                    ' POREZ23 is 0 here.
                    Dim col17 As New DataColumn("POREZ23", GetType(String))
                    ' OSNOVICA10 is 0 here.
                    Dim col18 As New DataColumn("OSNOVICA10", GetType(String))
                    ' POREZ10 is 0 here.
                    Dim col19 As New DataColumn("POREZ10", GetType(String))
                    ' OSNOVICA5 is 0 here.
                    Dim col20 As New DataColumn("OSNOVICA5", GetType(String))
                    ' POREZ5 is 0 here.
                    Dim col21 As New DataColumn("POREZ5", GetType(String))
                    ' OSNOVICA0 is 0 here.
                    Dim col22 As New DataColumn("OSNOVICA0", GetType(String))
                    ' NEOPOREZIVO is 0 here.
                    Dim col23 As New DataColumn("NEOPOREZIVO", GetType(String))
                    ' NEPRIZN_TROSAK is 0 here.
                    Dim col24 As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                    ' OSNOVICA13 is not in this query.
                    Dim col25 As New DataColumn("OSNOVICA13", GetType(String))
                    ' POREZ13 is not in this query.
                    Dim col26 As New DataColumn("POREZ13", GetType(String))
                    ' PROLAZNO takes the query's NEPRIZN_TROSAK.
                    Dim col27 As New DataColumn("PROLAZNO", GetType(String))

                    ' The same Add order as in every other section.
                    DtTemp.Columns.Add(col1)
                    DtTemp.Columns.Add(col2)
                    DtTemp.Columns.Add(col3)
                    DtTemp.Columns.Add(col4)
                    ' POTRAZUJE is index 4.
                    DtTemp.Columns.Add(col5)
                    DtTemp.Columns.Add(col6)
                    DtTemp.Columns.Add(col7)
                    DtTemp.Columns.Add(col8)
                    DtTemp.Columns.Add(col9)
                    ' RADNA_JEDINICA is index 9.
                    DtTemp.Columns.Add(col10)
                    DtTemp.Columns.Add(col11)
                    DtTemp.Columns.Add(col12)
                    DtTemp.Columns.Add(col13)
                    ' The amount block starts at index 13. It is all "0" in this file.
                    DtTemp.Columns.Add(col14)
                    DtTemp.Columns.Add(col15)
                    DtTemp.Columns.Add(col16)
                    DtTemp.Columns.Add(col17)
                    DtTemp.Columns.Add(col18)
                    DtTemp.Columns.Add(col19)
                    DtTemp.Columns.Add(col20)
                    DtTemp.Columns.Add(col21)
                    DtTemp.Columns.Add(col22)
                    DtTemp.Columns.Add(col23)
                    DtTemp.Columns.Add(col24)
                    DtTemp.Columns.Add(col25)
                    DtTemp.Columns.Add(col26)
                    ' PROLAZNO is index 26.
                    DtTemp.Columns.Add(col27)

                    ' Rows follow mt, Broj_Dok and konto DESC, so each invoice's two lines are
                    ' next to each other.
                    For g As Integer = 0 To dt1010.Rows.Count - 1

                        ' An invoice whose IDPlacanja 8 amounts net to 0.00 leaves both of its
                        ' lines out.
                        If dt1010.Rows(g)("DUGUJE") = 0 And dt1010.Rows(g)("POTRAZUJE") = 0 Then
                            ' The two lines of an invoice carry the same sum, so they are kept or
                            ' dropped together.
                            Continue For
                        End If

                        ' A new row for one invoice line. dtTemp is a fresh table here, unlike
                        ' dt1010, which this section reuses.
                        Dim j As DataRow = dtTemp.NewRow()
                        ' KONTO is 1201 or the Konto of payment type 8.
                        j.Item("KONTO") = dt1010.Rows(g)("KONTO")
                        ' OPIS names only the MT.
                        j.Item("OPIS") = dt1010.Rows(g)("OPIS")
                        ' DATUM_PP is the latest DatumFakture.
                        j.Item("DATUM_PP") = dt1010.Rows(g)("DATUM_PP")
                        ' DUGUJE is filled only on the 1201 line, and POTRAZUJE only on the
                        ' payment type's Konto line.
                        j.Item("DUGUJE") = String.Format("{0:n2}", dt1010.Rows(g)("DUGUJE").ToString()).Replace(",", ".")
                        ' POTRAZUJE on the credit line equals DUGUJE on the 1201 line. Two
                        ' receipts of 60.00 and 40.00 on one invoice give 100.00 on each.
                        j.Item("POTRAZUJE") = String.Format("{0:n2}", dt1010.Rows(g)("POTRAZUJE").ToString()).Replace(",", ".")
                        ' OIB_PAR is the buyer's Adresar.PB on the 1201 line and '' on the credit
                        ' line.
                        j.Item("OIB_PAR") = "'" + dt1010.Rows(g)("OIB_PAR")
                        ' BROJ_DOK is BrojFakture, which the WHERE guarantees is not 0.
                        j.Item("BROJ_DOK") = "'" + dt1010.Rows(g)("BROJ_DOK")
                        ' All three dates come from MAX(DatumFakture), so an invoice spread over
                        ' several receipts shows its latest date.
                        j.Item("DATUM_DOK") = dt1010.Rows(g)("DATUM_DOK")
                        ' DATUM_DOS carries the same date as DATUM_DOK.
                        j.Item("DATUM_DOS") = dt1010.Rows(g)("DATUM_DOS")
                        ' RADNA_JEDINICA is the VanjskiID of the invoice's MT.
                        j.Item("RADNA_JEDINICA") = dt1010.Rows(g)("RADNA_JEDINICA")
                        ' VRSTA_KNJIZENJA is VK14.
                        j.Item("VRSTA_KNJIZENJA") = dt1010.Rows(g)("VRSTA_KNJIZENJA")
                        ' SIFRA_KNJIGE is empty.
                        j.Item("SIFRA_KNJIGE") = dt1010.Rows(g)("SIFRA_KNJIGE")
                        ' DATUM is empty.
                        j.Item("DATUM") = dt1010.Rows(g)("DATUM")
                        ' OSNOVICA25 is "0".
                        j.Item("OSNOVICA25") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA25").ToString()).Replace(",", ".")
                        ' POREZ25 is "0".
                        j.Item("POREZ25") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ25").ToString()).Replace(",", ".")
                        ' OSNOVICA23 is "0".
                        j.Item("OSNOVICA23") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA23").ToString()).Replace(",", ".")
                        ' POREZ23 is "0".
                        j.Item("POREZ23") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ23").ToString()).Replace(",", ".")
                        ' OSNOVICA10 is "0".
                        j.Item("OSNOVICA10") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA10").ToString()).Replace(",", ".")
                        ' POREZ10 is "0".
                        j.Item("POREZ10") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ10").ToString()).Replace(",", ".")
                        ' OSNOVICA5 is "0".
                        j.Item("OSNOVICA5") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA5").ToString()).Replace(",", ".")
                        ' POREZ5 is "0".
                        j.Item("POREZ5") = String.Format("{0:n2}", dt1010.Rows(g)("POREZ5").ToString()).Replace(",", ".")
                        ' OSNOVICA0 is "0".
                        j.Item("OSNOVICA0") = String.Format("{0:n2}", dt1010.Rows(g)("OSNOVICA0").ToString()).Replace(",", ".")
                        ' NEOPOREZIVO is "0".
                        j.Item("NEOPOREZIVO") = String.Format("{0:n2}", dt1010.Rows(g)("NEOPOREZIVO").ToString()).Replace(",", ".")
                        ' NEPRIZN_TROSAK is the fixed "0".
                        j.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' OSNOVICA13 is the fixed "0".
                        j.Item("OSNOVICA13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' POREZ13 is the fixed "0".
                        j.Item("POREZ13") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")
                        ' PROLAZNO is "0" because the query returns NEPRIZN_TROSAK as 0.
                        j.Item("PROLAZNO") = String.Format("{0:n2}", dt1010.Rows(g)("NEPRIZN_TROSAK").ToString()).Replace(",", ".")

                        ' The row is added after every cell is set.
                        dtTemp.Rows.Add(j)

                    Next


                    ' No file and no message when every invoice fails the zero test.
                    If dtTemp.Rows.Count > 0 Then
                        ' sResx1 starts empty for the Fakturirano export.
                        Dim sResx1 As String = ""
                        ' The file name ends in the fixed word " Fakturirano.xls", even though
                        ' this section is chosen through the ml_string 2420 text. With "*" this is
                        ' the last file of the run.
                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") + "\MT " + cboMT.Text + " od " + Format(dtpOd.Value, "dd.MM.yyyy") + " do " + _
                            Format(dtpDo.Value, "dd.MM.yyyy") + " Fakturirano.xls", dtTemp, "Fakturirano", sResx1) Then
                            ' The box title uses the same ml_string 2420 text that selected this
                            ' section.
                            XtraMessageBox.Show(ml_string(4960, "GREŠKA PRI EXPORTU U EXCEL") & vbNewLine & vbNewLine & sResx1, ml_string(2420, "Fakturirano"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                            ' This is the last section, so the flag now decides only whether the
                            ' success box appears after poruka_radim(True, ...).
                            greskaExporta = True
                        End If
                    End If

                End If

            End If
            'KRAJ provjere i eksportiranja u Excel

            poruka_radim(True, "", "")
            ' This message appears when no exception was thrown and no export reported False, also
            ' when no section wrote a file.
            If Not greskaExporta Then XtraMessageBox.Show(ml_string(5348, "PRIJENOS PODATAKA USPJEŠNO ZAVRŠEN."), ml_string(5349, "PRIJENOS PODATAKA RITAM"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' The True call is repeated here so the error path ends in the same state as the
            ' success path.
            poruka_radim(True, "", "")
            ' Only ex.Message is shown. The section that failed is not named, and files written
            ' before the failure stay in the folder.
            XtraMessageBox.Show(ml_string(5350, "GREŠKA PRI PRIJENOSU PODATAKA ZA RITAM !") & vbNewLine & vbNewLine & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
