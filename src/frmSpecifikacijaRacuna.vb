' A receipt-specification screen that reads receipt headers and payment rows for a date range,
' optionally narrowed to one cost centre and one register, and lists them in a grid or prints them
' through two report layouts. Load fills the cost-centre list and sets the range to the current
' month, and each cost-centre change refills the register list. Prikazi builds the grid's table,
' and Ispis prints that same table, so Ispis shows nothing until Prikazi has filled the grid.
' IspisZbirno runs its own query and prints the first and last receipt number per register,
' without using the grid.
Imports DevExpress.XtraEditors

Public Class frmSpecifikacijaRacuna

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' poruka_radim is called with False before the work and with True both after success and
        ' in the Catch, so the True call happens on every path out of this method. DoEvents lets
        ' the form process pending messages before the query blocks the thread.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
            Dim sql As String = ""

            ' The value -1 in either combo is the "all" row added by the list queries, so it drops
            ' that filter. The branches cover all/all, one cost centre with all registers, and one
            ' cost centre with one register.
            If cboMT.SelectedValue = -1 And cboKasa.SelectedValue = -1 Then
                ' The end date is given the time 23:59:59, so receipts stamped at any time on the
                ' last day still fall in range. The inner query groups by header ID and IDPlacanja
                ' and sums iznos, so a receipt paid with two payment types yields two rows. Racun
                ' joins number, cost centre and register, so receipt 15 at cost centre 2, register
                ' 1 reads "15-2-1". The left join keeps rows whose IDPlacanja has no VrstePlacanja
                ' entry, with an empty Naziv.
                sql = "select x.ID,x.MT,x.NazivMT,x.Kasa, Racun, x.Datum, Sat, Iznos, Naziv, x.Kupac,x.BrojR1 from " & _
                " (select mprglava.id,MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa,MPRGlava.BrRacuna,convert(varchar,MPRGlava.BrRacuna) + '-' + convert(varchar,MPRGlava.MT) + '-' + convert(varchar,MPRGlava.Kasa) as Racun, MprGlava.datum, Sat, SUM(iznos) as Iznos , IDPlacanja, MPRGlava.Kupac, MPRGlava.BrojR1 " & _
                " from MPRGlava inner join  MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                " inner join MT on MT.MT = MPRGlava.MT" & _
                " where mprglava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " group by mprglava.id,MPRGlava.BrRacuna,MPRGlava.Mt,MPRGlava.Kasa,mprglava.datum,MPRGlava.sat, IDPlacanja,MT.NazivMT,MPRGlava.Kupac, MPRGlava.BrojR1) X" & _
                " left join VrstePlacanja on X.IDPlacanja=VrstePlacanja.ID" & _
                " order by x.MT,x.Kasa,x.BRRacuna"
            ElseIf cboMT.SelectedValue <> -1 And cboKasa.SelectedValue = -1 Then
                ' Same query as the first branch with an added cost-centre condition; CLng turns
                ' the combo value into a number before it is concatenated.
                sql = "select x.ID,x.MT,x.NazivMT,x.Kasa, Racun, x.Datum, Sat, Iznos, Naziv, x.Kupac,x.BrojR1 from " & _
                " (select mprglava.id,MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa,MPRGlava.BrRacuna,convert(varchar,MPRGlava.BrRacuna) + '-' + convert(varchar,MPRGlava.MT) + '-' + convert(varchar,MPRGlava.Kasa) as Racun, MprGlava.datum, Sat, SUM(iznos) as Iznos , IDPlacanja, MPRGlava.Kupac, MPRGlava.BrojR1 " & _
                " from MPRGlava inner join  MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                " inner join MT on MT.MT = MPRGlava.MT" & _
                " where MprGlava.MT=" & CLng(cboMT.SelectedValue) & " and mprglava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " group by mprglava.id,MPRGlava.BrRacuna,MPRGlava.Mt,MPRGlava.Kasa,mprglava.datum,MPRGlava.sat, IDPlacanja,MT.NazivMT,MPRGlava.Kupac, MPRGlava.BrojR1) X" & _
                " left join VrstePlacanja on X.IDPlacanja=VrstePlacanja.ID" & _
                " order by x.MT,x.Kasa,x.BRRacuna"
            ElseIf cboMT.SelectedValue <> -1 And cboKasa.SelectedValue <> -1 Then
                ' Adds both the cost-centre and register conditions; the register value comes from
                ' the BrBrivovik column that cboKasa uses as its value member.
                sql = "select x.ID,x.MT,x.NazivMT,x.Kasa, Racun, x.Datum, Sat, Iznos, Naziv, x.Kupac,x.BrojR1 from " & _
                " (select mprglava.id,MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa,MPRGlava.BrRacuna,convert(varchar,MPRGlava.BrRacuna) + '-' + convert(varchar,MPRGlava.MT) + '-' + convert(varchar,MPRGlava.Kasa) as Racun, MprGlava.datum, Sat, SUM(iznos) as Iznos , IDPlacanja, MPRGlava.Kupac, MPRGlava.BrojR1 " & _
                " from MPRGlava inner join  MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                " inner join MT on MT.MT = MPRGlava.MT" & _
                " where MprGlava.MT=" & CLng(cboMT.SelectedValue) & " and MPRGlava.Kasa=" & CLng(cboKasa.SelectedValue) & " and mprglava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " group by mprglava.id,MPRGlava.BrRacuna,MPRGlava.Mt,MPRGlava.Kasa,mprglava.datum,MPRGlava.sat, IDPlacanja,MT.NazivMT,MPRGlava.Kupac, MPRGlava.BrojR1) X" & _
                " left join VrstePlacanja on X.IDPlacanja=VrstePlacanja.ID" & _
                " order by x.MT,x.Kasa,x.BRRacuna"
            End If

            Dim tbl As DataTable = Nothing
            tbl = SelectResult(sql, Nothing, True)

            ' The grid and the detailed report use this fixed schema rather than the query result.
            ' Kupac and BrojR1 are replaced by one text column, NazivKupca. Renaming a column here
            ' would also require changing the report that reads it in Ispis.
            Dim dt As New DataTable("dt")
            Dim Column1 As New DataColumn("ID", GetType(Int64))
            Dim Column2 As New DataColumn("MT", GetType(Int64))
            Dim Column3 As New DataColumn("NazivMT", GetType(String))
            Dim Column4 As New DataColumn("Kasa", GetType(String))
            Dim Column5 As New DataColumn("Racun", GetType(String))
            Dim Column6 As New DataColumn("Datum", GetType(Date))
            Dim Column7 As New DataColumn("Sat", GetType(String))
            Dim Column8 As New DataColumn("Iznos", GetType(Decimal))
            Dim Column9 As New DataColumn("Naziv", GetType(String))
            Dim Column11 As New DataColumn("NazivKupca", GetType(String))

            dt.Columns.Add(Column1)
            dt.Columns.Add(Column2)
            dt.Columns.Add(Column3)
            dt.Columns.Add(Column4)
            dt.Columns.Add(Column5)
            dt.Columns.Add(Column6)
            dt.Columns.Add(Column7)
            dt.Columns.Add(Column8)
            dt.Columns.Add(Column9)
            dt.Columns.Add(Column11)


            Dim tblKupac As DataTable = Nothing

            ' Each source row becomes one grid row. Rows with a customer cost one extra query
            ' each, so a range with many such receipts means as many round trips.
            For i As Integer = 0 To tbl.Rows.Count - 1
                Dim kupac As String = ""
                Dim red As DataRow
                red = dt.NewRow

                red("ID") = tbl.Rows(i)("ID")
                red("MT") = tbl.Rows(i)("MT")
                red("NazivMT") = tbl.Rows(i)("NazivMT")
                red("Kasa") = tbl.Rows(i)("Kasa")
                red("Racun") = tbl.Rows(i)("Racun")
                red("Datum") = tbl.Rows(i)("Datum")
                red("Sat") = tbl.Rows(i)("Sat")
                red("Iznos") = tbl.Rows(i)("Iznos")
                red("Naziv") = tbl.Rows(i)("Naziv")

                ' The customer text depends on both fields. With no customer the text is empty.
                ' With a customer but BrojR1 of 0 the name comes from AdresarEvidencijski. With
                ' both set it comes from Adresar. A row with Kupac 0 and a non-zero BrojR1 matches
                ' no branch and keeps the empty string.
                If tbl.Rows(i)("Kupac") = 0 And tbl.Rows(i)("BrojR1") = 0 Then
                    kupac = ""
                ElseIf tbl.Rows(i)("Kupac") <> 0 And tbl.Rows(i)("BrojR1") = 0 Then
                    tblKupac = SelectResult("Select Naziv,PB from AdresarEvidencijski where ID=" & CLng(tbl.Rows(i)("Kupac")), Nothing, True)
                    If tblKupac.Rows.Count > 0 Then
                        ' The result reads "OIB: " followed by PB, a space and the name. When the
                        ' ID is not found, the text stays empty instead of raising an error.
                        kupac = "OIB: " & tblKupac.Rows(0)("PB") & " " & tblKupac.Rows(0)("Naziv")
                    Else
                        kupac = ""
                    End If
                ElseIf tbl.Rows(i)("Kupac") <> 0 And tbl.Rows(i)("BrojR1") <> 0 Then
                    tblKupac = SelectResult("Select NazivTvrtke,PB from Adresar where ID=" & CLng(tbl.Rows(i)("Kupac")), Nothing, True)
                    If tblKupac.Rows.Count > 0 Then
                        kupac = "OIB: " & tblKupac.Rows(0)("PB") & " " & tblKupac.Rows(0)("NazivTvrtke")
                    Else
                        kupac = ""
                    End If
                End If
                red("NazivKupca") = kupac

                dt.Rows.Add(red)
            Next

            ' The grid is rebound to a new table on every click, so earlier results are replaced,
            ' not appended to.
            dgv.DataSource = dt

            ' Clearing the selection leaves no row highlighted after a refresh.
            dgv.ClearSelection()

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The message combines a localized heading with the exception text, so a failed query
            ' or conversion is reported to the user instead of ending the program.
            XtraMessageBox.Show(MLString.ml_string(5680, "GREŠKA PRI PREGLEDU SPECIFIKACIJE RAČUNA.") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5681, "SPECIFIKACIJA RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmSpecifikacijaRacuna_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The UNION adds one -1 "all" row and removes duplicates, so it appears once even though
        ' it is selected from every MT row. Ordering by MT puts -1 before any non-negative code.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 UNION Select -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the saved setting DefMT, read as text and converted
        ' with Val, so a missing setting gives 0. Setting SelectedValue raises
        ' SelectedValueChanged, which loads the register list.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The range defaults to the first through last day of the current month; DaysInMonth
        ' supplies the end, for example 29 for February in a leap year.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An empty grid, either never loaded or with no matches, ends the method before the report
        ' is built.
        If dgv.RowCount = 0 Then
            Exit Sub
        End If

        poruka_radim(False, "", "")
        Application.DoEvents()
        Try
        ' The report takes the table built by Prikazi. The cost centre and dates in the header are
        ' read from the controls at print time, so they match the rows only if the filters were
        ' not changed after the last Prikazi.
        Dim RepORafunF As New rptSpecifikacijaRacuna
        RepORafunF.SetDataSource(dgv.DataSource)
        frmCR.CrystalReportViewer1.ReportSource = RepORafunF

        ' Each caption is passed through MLString.ml_string with a numeric key and a default text.
        ' The parameter names must match those defined in the report, or SetParameterValue throws
        ' and the Catch shows the message.
        RepORafunF.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
        RepORafunF.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
        RepORafunF.SetParameterValue("mRacun", MLString.ml_string(2641, "Račun"))
        RepORafunF.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
        RepORafunF.SetParameterValue("mSat", MLString.ml_string(2729, "Sat"))
        RepORafunF.SetParameterValue("mVrstaPlacanja", MLString.ml_string(1977, "Vrsta plaćanja"))
        RepORafunF.SetParameterValue("mNazivKupca", MLString.ml_string(2730, "NazivKupca"))
        RepORafunF.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
        RepORafunF.SetParameterValue("mKasa", MLString.ml_string(59, "Kasa"))
        RepORafunF.SetParameterValue("mUkupnoKasa", MLString.ml_string(6553, "UKUPNO KASA:"))
        RepORafunF.SetParameterValue("mUkupnoMT", MLString.ml_string(6554, "UKUPNO MT:"))
        RepORafunF.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
        RepORafunF.SetParameterValue("NaslovDokumenta", MLString.ml_string(6802, "SPECIFIKACIJA FISKALNIH RAČUNA"))
        ' These values come from members outside this class (mNazivKorisnika and the others), so
        ' they must be set before printing.
        RepORafunF.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        RepORafunF.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        RepORafunF.SetParameterValue("Tel", mTelefon)
        RepORafunF.SetParameterValue("Fax", mFax)
        RepORafunF.SetParameterValue("Ziro", mZiro)
        RepORafunF.SetParameterValue("MB", mOIB)
        RepORafunF.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
        RepORafunF.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
        RepORafunF.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
        RepORafunF.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
        RepORafunF.SetParameterValue("MT", cboMT.Text)
        RepORafunF.SetParameterValue("DatumOd", dtpOd.Value)
        RepORafunF.SetParameterValue("DatumDo", dtpDo.Value)
        ' The footer holds the version as major.minor.build, the machine name, the user name and
        ' the print time to the second.
        RepORafunF.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' frmCR is one shared viewer, so each print replaces its ReportSource and shows it
        ' maximized.
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
        poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5681, "SPECIFIKACIJA RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Unlike Ispis, this summary runs its own query and does not check the grid, so it can print
    ''' before Prikazi has run.
    ''' </summary>
    Private Sub btnIspisZbirno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspisZbirno.Click

        poruka_radim(False, "", "")
        Application.DoEvents()
        Dim sql As String = ""
        Try
            ' The branches use the same -1 "all" rules and the same date range as Prikazi.
            ' Grouping by cost centre and register gives one row per register with its lowest and
            ' highest receipt number.
            If cboMT.SelectedValue = -1 And cboKasa.SelectedValue = -1 Then
                ' Prvi and Zadnji use the same number-centre-register form as Racun, so receipts 1
                ' through 40 at cost centre 2, register 1 read "1-2-1" and "40-2-1". Only MPRGlava
                ' and MT are joined, so receipts with no payment rows still count toward the
                ' range.
                sql = "Select x.MT,x.NazivMT,x.Kasa, CONVERT(varchar,x.prvi)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Prvi, " & _
                "CONVERT(varchar,x.zadnji)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Zadnji " & _
                "from (Select MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa, MIN(BrRacuna) as Prvi, MAX(BrRacuna) as Zadnji " & _
                "from MPRGlava inner join MT on MT.MT = MPRGlava.MT " & _
                "where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                "group by MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa)x " & _
                "order by x.MT,x.Kasa"
            ElseIf cboMT.SelectedValue <> -1 And cboKasa.SelectedValue = -1 Then
                sql = "Select x.MT,x.NazivMT,x.Kasa, CONVERT(varchar,x.prvi)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Prvi, " & _
                "CONVERT(varchar,x.zadnji)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Zadnji " & _
                "from (Select MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa, MIN(BrRacuna) as Prvi, MAX(BrRacuna) as Zadnji " & _
                "from MPRGlava inner join MT on MT.MT = MPRGlava.MT " & _
                "where MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                " group by MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa)x" & _
                " order by x.MT,x.Kasa"
            ElseIf cboMT.SelectedValue <> -1 And cboKasa.SelectedValue <> -1 Then
                sql = "Select x.MT,x.NazivMT,x.Kasa, CONVERT(varchar,x.prvi)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Prvi, " & _
                "CONVERT(varchar,x.zadnji)+ '-' + CONVERT(varchar,x.MT) + '-' +CONVERT(varchar,x.kasa) as Zadnji " & _
                "from (Select MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa, MIN(BrRacuna) as Prvi, MAX(BrRacuna) as Zadnji " & _
                "from MPRGlava inner join MT on MT.MT = MPRGlava.MT " & _
                "where MPRGlava.MT=" & CLng(cboMT.SelectedValue) & " and MPRGlava.Kasa=" & CLng(cboKasa.SelectedValue) & " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                " group by MPRGlava.MT,MT.NazivMT,MPRGlava.Kasa)x" & _
                " order by x.MT,x.Kasa"
            End If

            Dim tbl As DataTable = SelectResult(sql, Nothing, True)

            ' The query result goes to the report directly, so its column names must stay as the
            ' summary layout expects.
            Dim r As New rptSpecifikacijaRacunaZbirno
            r.SetDataSource(tbl)
            frmCR.CrystalReportViewer1.ReportSource = r
            ' Only the captions this layout uses are set here, plus the same company, period and
            ' footer values as the detailed print.
            r.SetParameterValue("NaslovDokumenta", MLString.ml_string(6803, "SPECIFIKACIJA FISKALNIH RAČUNA ZBIRNO"))
            r.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            r.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            r.SetParameterValue("mKasa", MLString.ml_string(59, "Kasa"))
            r.SetParameterValue("mPrviRN", MLString.ml_string(6804, "Prvi račun"))
            r.SetParameterValue("mZadnjiRN", MLString.ml_string(6805, "Zadnji račun"))
            r.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            r.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            r.SetParameterValue("Tel", mTelefon)
            r.SetParameterValue("Fax", mFax)
            r.SetParameterValue("Ziro", mZiro)
            r.SetParameterValue("MB", mOIB)
            r.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            r.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            r.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            r.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            r.SetParameterValue("MT", cboMT.Text)
            r.SetParameterValue("DatumOd", dtpOd.Value)
            r.SetParameterValue("DatumDo", dtpDo.Value)
            r.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The error text uses its own message key, so a failure here can be told apart from a
            ' failure in Prikazi.
            XtraMessageBox.Show(MLString.ml_string(5682, "GREŠKA PRI ZBORNOM PRIKAZU SPECIFIKACIJE RAČUNA.") & vbCrLf & vbCrLf & ex.Message, MLString.ml_string(5681, "SPECIFIKACIJA RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try
            ' The register list is refilled for each cost centre, with -1 "SVE BRIVOVIK" first. If
            ' cboMT's value cannot be converted with CLng, the empty Catch swallows the error and
            ' cboKasa keeps its previous list.
            cboKasa.DataSource = SelectResult("Select BrBrivovik, NazivBrivovik from Brivovik where MT=" & CLng(cboMT.SelectedValue) & " UNION Select -1 as BrBrivovik, 'SVE BRIVOVIK' as NazivBrivovik from Brivovik order by BrBrivovik", Nothing, True)
            ' The display and value members are set after DataSource, and cboKasa.SelectedValue in
            ' the query methods returns the BrBrivovik number.
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            ' The register combo is enabled only after a list loads successfully, because when the
            ' query fails the Catch skips this line.
            cboKasa.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Sub New()
        InitializeComponent()
        ' InitializeComponent must run first, so the form's controls exist before postavi_boje
        ' sets the form's colour.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning MsgBoxLocalizer here
        ' affects XtraEditors captions in every form, not only this one.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
