''' <summary>
''' Shows, for a chosen MT value and date range, per-VAT-rate money totals for five kinds of closed,
''' non-cancelled documents (PrimkeG, MedjusklG in and out, OtpisG, PovratG), and prints them as one
''' report. Load fills the MT combo and defaults the range to the current month. btnPrikazi builds
''' and runs one grouped query per document kind, stores each result in its own DataTable field and
''' binds it to a grid. btnIspis hands those same tables to the main report and its subreports, so
''' the report always shows the last queried totals. Changing the MT selection empties the tables so
''' nothing stale is shown or printed.
''' </summary>
Public Class frmPregledFinDokumenti

    ''' <summary>
    ''' One result table per document kind, each filled by btnPrikazi and read by btnIspis; they
    ''' stay Nothing until the first query runs.
    ''' </summary>
    Dim mTablePrimka As DataTable = Nothing
    Dim mTableMSUlaz As DataTable = Nothing
    Dim mTableMSIzlaz As DataTable = Nothing
    Dim mTableOtpis As DataTable = Nothing
    Dim mTablePovrat As DataTable = Nothing
    Dim mTableMPR As DataTable = Nothing
    ''' <summary>
    ''' The range used by the last query, kept apart from the pickers so the printed period matches
    ''' the printed totals even if the pickers were edited afterwards.
    ''' </summary>
    Dim mPrikazOd As Date
    Dim mPrikazDo As Date

    ''' <summary>
    ''' Prepares the filter controls; the grids stay empty until btnPrikazi runs.
    ''' </summary>
    Private Sub frmPregledFinancijski_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim tablica As DataTable = Nothing

        ' The UNION adds a pseudo-row with MT 0 as the all-places choice; UNION drops duplicates,
        ' so the many identical 0 rows (one per MT row) collapse to one, and "order by 1" sorts by
        ' the MT column. With an empty MT table that extra row does not appear either.
        tablica = SelectResult("SELECT MT,NazivMT from MT UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)
        cboMT.DataSource = tablica
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The saved default comes back as text; Val turns a non-numeric value into 0, which
        ' selects the all-places row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' Defaults to the whole current month: day 1 through DaysInMonth, so a 30-day month ends
        ' on the 30th and February on the 28th or 29th.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))
        ' Seeds the print range so printing before any query still has dates to show.
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value

    End Sub

    ''' <summary>
    ''' Runs five aggregate queries, one per grid, with identical column formulas. For a line with
    ''' Kolicina 2, MPC 12.5, Ambalaza 0.5, PDVStopa 25, NC 6: MPV = 25, NC = 12, Ambalaza = 1, unit
    ''' base (12.5-0.5)/1.25 = 9.6, Osnovica = 19.2, PDV = 4.8, Marza = 2*(9.6-6) = 7.2. Osnovica +
    ''' PDV + Ambalaza always equals MPV.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim sqlText As String = ""
        ' Snapshot taken before querying so btnIspis prints the range these totals were built
        ' from.
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value
        ' MT value 0 is the all-places row from Load; this branch leaves out any MT condition. The
        ' other branch repeats the same queries with one extra filter each.
        If cboMT.SelectedValue = 0 Then
            ' The start bound is the date only, which SQL reads as midnight; the end bound is
            ' 23:59:59 of the end date, so documents from any time on the last day are still
            ' included.
            sqlText = " SELECT SUM(PrimkeS.Kolicina * PrimkeS.MPC) AS MPV, PrimkeS.PDVStopa, " & _
            " sum(PrimkeS.Kolicina * PrimkeS.NC) as NC, " & _
            " sum(PrimkeS.Kolicina*((PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100)-PrimkeS.NC)) as Marza, " & _
            " sum(PrimkeS.Kolicina * PrimkeS.Ambalaza) as Ambalaza, " & _
            " sum(PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100)) as Osnovica, " & _
            " sum((PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100))*PrimkeS.PDVStopa/100) as PDV " & _
        " FROM PrimkeG INNER JOIN " & _
            " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
            " WHERE Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            ' Only lines whose header has Zakljuceno = 1 and Storno = 0 are summed.
            sqlText &= " AND PrimkeG.Zakljuceno = 1 AND PrimkeG.Storno = 0"
            ' One row per distinct PDVStopa; a period with no matching documents gives a table
            ' with the columns but no rows.
            sqlText &= " GROUP BY PrimkeS.PDVStopa "
            ' The field keeps the table so the report can reuse it without querying again.
            mTablePrimka = SelectResult(sqlText, Nothing, True)
            dgvPrimka.DataSource = mTablePrimka

            ' The two MedjusklG queries differ only in the Ulaz flag: 1 feeds the incoming grid, 0
            ' the outgoing grid.
            sqlText = " SELECT SUM(MedjusklS.Kolicina * MedjusklS.MPC) AS MPV, MedjusklS.PDVStopa, " & _
            " sum(MedjusklS.Kolicina * MedjusklS.NC) as NC, " & _
            " sum(MedjusklS.Kolicina*((MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)-MedjusklS.NC)) as Marza, " & _
            " sum(MedjusklS.Kolicina * MedjusklS.Ambalaza) as Ambalaza, " & _
            " sum(MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)) as Osnovica, " & _
            " sum((MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100))*MedjusklS.PDVStopa/100) as PDV " & _
        " FROM MedjusklG INNER JOIN " & _
            " MedjusklS ON MedjusklG.ID = MedjusklS.IDGlave " & _
            " WHERE Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND MedjusklG.Zakljuceno = 1 AND MedjusklG.Storno = 0 AND Ulaz = 1"
            sqlText &= " GROUP BY MedjusklS.PDVStopa "
            mTableMSUlaz = SelectResult(sqlText, Nothing, True)
            dgvMSUlaz.DataSource = mTableMSUlaz

            sqlText = " SELECT SUM(MedjusklS.Kolicina * MedjusklS.MPC) AS MPV, MedjusklS.PDVStopa, " & _
            " sum(MedjusklS.Kolicina * MedjusklS.NC) as NC, " & _
            " sum(MedjusklS.Kolicina*((MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)-MedjusklS.NC)) as Marza, " & _
            " sum(MedjusklS.Kolicina * MedjusklS.Ambalaza) as Ambalaza, " & _
            " sum(MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)) as Osnovica, " & _
            " sum((MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100))*MedjusklS.PDVStopa/100) as PDV " & _
        " FROM MedjusklG INNER JOIN " & _
            " MedjusklS ON MedjusklG.ID = MedjusklS.IDGlave " & _
            " WHERE Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND MedjusklG.Zakljuceno = 1 AND MedjusklG.Storno = 0 AND Ulaz = 0"
            sqlText &= " GROUP BY MedjusklS.PDVStopa "
            mTableMSIzlaz = SelectResult(sqlText, Nothing, True)
            dgvMSIzlaz.DataSource = mTableMSIzlaz


            ' Same formulas over OtpisG/OtpisS.
            sqlText = " SELECT SUM(OtpisS.Kolicina * OtpisS.MPC) AS MPV, OtpisS.PDVStopa, " & _
            " sum(OtpisS.Kolicina * OtpisS.NC) as NC, " & _
            " sum(OtpisS.Kolicina*((OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100)-OtpisS.NC)) as Marza, " & _
            " sum(OtpisS.Kolicina * OtpisS.Ambalaza) as Ambalaza, " & _
            " sum(OtpisS.Kolicina*(OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100)) as Osnovica, " & _
            " sum((OtpisS.Kolicina*(OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100))*OtpisS.PDVStopa/100) as PDV " & _
        " FROM OtpisG INNER JOIN " & _
            " OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
            " WHERE Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND OtpisG.Zakljuceno = 1 AND OtpisG.Storno = 0"
            sqlText &= " GROUP BY OtpisS.PDVStopa "
            mTableOtpis = SelectResult(sqlText, Nothing, True)
            dgvOtpis.DataSource = mTableOtpis

            ' Same formulas over PovratG/PovratS.
            sqlText = " SELECT SUM(PovratS.Kolicina * PovratS.MPC) AS MPV, PovratS.PDVStopa, " & _
            " sum(PovratS.Kolicina * PovratS.NC) as NC, " & _
            " sum(PovratS.Kolicina*((PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100)-PovratS.NC)) as Marza, " & _
            " sum(PovratS.Kolicina * PovratS.Ambalaza) as Ambalaza, " & _
            " sum(PovratS.Kolicina*(PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100)) as Osnovica, " & _
            " sum((PovratS.Kolicina*(PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100))*PovratS.PDVStopa/100) as PDV " & _
        " FROM PovratG INNER JOIN " & _
            " PovratS ON PovratG.ID = PovratS.IDGlave " & _
            " WHERE Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND PovratG.Zakljuceno = 1 AND PovratG.Storno = 0"
            sqlText &= " GROUP BY PovratS.PDVStopa "
            mTablePovrat = SelectResult(sqlText, Nothing, True)
            dgvPovrat.DataSource = mTablePovrat

        Else

            ' The filtered branch adds "MT =" plus the selected value to the WHERE clause of
            ' PrimkeG, OtpisG and PovratG.
            sqlText = " SELECT SUM(PrimkeS.Kolicina * PrimkeS.MPC) AS MPV, PrimkeS.PDVStopa, " & _
                " sum(PrimkeS.Kolicina * PrimkeS.NC) as NC, " & _
                " sum(PrimkeS.Kolicina*((PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100)-PrimkeS.NC)) as Marza, " & _
                " sum(PrimkeS.Kolicina * PrimkeS.Ambalaza) as Ambalaza, " & _
                " sum(PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100)) as Osnovica, " & _
                " sum((PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza)/(1 + PrimkeS.PDVStopa/100))*PrimkeS.PDVStopa/100) as PDV " & _
            " FROM PrimkeG INNER JOIN " & _
                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
                " WHERE MT=" & cboMT.SelectedValue & " AND Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND PrimkeG.Zakljuceno = 1 AND PrimkeG.Storno = 0"
            sqlText &= " GROUP BY PrimkeS.PDVStopa "
            mTablePrimka = SelectResult(sqlText, Nothing, True)
            dgvPrimka.DataSource = mTablePrimka

            ' For incoming MedjusklG documents (Ulaz = 1) the MT filter is applied to the Dopremno
            ' column.
            sqlText = " SELECT SUM(MedjusklS.Kolicina * MedjusklS.MPC) AS MPV, MedjusklS.PDVStopa, " & _
                " sum(MedjusklS.Kolicina * MedjusklS.NC) as NC, " & _
                " sum(MedjusklS.Kolicina*((MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)-MedjusklS.NC)) as Marza, " & _
                " sum(MedjusklS.Kolicina * MedjusklS.Ambalaza) as Ambalaza, " & _
                " sum(MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)) as Osnovica, " & _
                " sum((MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100))*MedjusklS.PDVStopa/100) as PDV " & _
            " FROM MedjusklG INNER JOIN " & _
                " MedjusklS ON MedjusklG.ID = MedjusklS.IDGlave " & _
                " WHERE Dopremno =" & cboMT.SelectedValue & " AND Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND MedjusklG.Zakljuceno = 1 AND MedjusklG.Storno = 0 AND Ulaz = 1"
            sqlText &= " GROUP BY MedjusklS.PDVStopa "
            mTableMSUlaz = SelectResult(sqlText, Nothing, True)
            dgvMSUlaz.DataSource = mTableMSUlaz

            ' For outgoing MedjusklG documents (Ulaz = 0) the MT filter is applied to the Otpremno
            ' column.
            sqlText = " SELECT SUM(MedjusklS.Kolicina * MedjusklS.MPC) AS MPV, MedjusklS.PDVStopa, " & _
                " sum(MedjusklS.Kolicina * MedjusklS.NC) as NC, " & _
                " sum(MedjusklS.Kolicina*((MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)-MedjusklS.NC)) as Marza, " & _
                " sum(MedjusklS.Kolicina * MedjusklS.Ambalaza) as Ambalaza, " & _
                " sum(MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100)) as Osnovica, " & _
                " sum((MedjusklS.Kolicina*(MedjusklS.MPC-MedjusklS.Ambalaza)/(1 + MedjusklS.PDVStopa/100))*MedjusklS.PDVStopa/100) as PDV " & _
            " FROM MedjusklG INNER JOIN " & _
                " MedjusklS ON MedjusklG.ID = MedjusklS.IDGlave " & _
                " WHERE Otpremno =" & cboMT.SelectedValue & " AND Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND MedjusklG.Zakljuceno = 1 AND MedjusklG.Storno = 0 AND Ulaz = 0"
            sqlText &= " GROUP BY MedjusklS.PDVStopa "
            mTableMSIzlaz = SelectResult(sqlText, Nothing, True)
            dgvMSIzlaz.DataSource = mTableMSIzlaz


            ' OtpisG filtered by its own MT column.
            sqlText = " SELECT SUM(OtpisS.Kolicina * OtpisS.MPC) AS MPV, OtpisS.PDVStopa, " & _
                " sum(OtpisS.Kolicina * OtpisS.NC) as NC, " & _
                " sum(OtpisS.Kolicina*((OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100)-OtpisS.NC)) as Marza, " & _
                " sum(OtpisS.Kolicina * OtpisS.Ambalaza) as Ambalaza, " & _
                " sum(OtpisS.Kolicina*(OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100)) as Osnovica, " & _
                " sum((OtpisS.Kolicina*(OtpisS.MPC-OtpisS.Ambalaza)/(1 + OtpisS.PDVStopa/100))*OtpisS.PDVStopa/100) as PDV " & _
            " FROM OtpisG INNER JOIN " & _
                " OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
                " WHERE MT =" & cboMT.SelectedValue & " AND Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND OtpisG.Zakljuceno = 1 AND OtpisG.Storno = 0"
            sqlText &= " GROUP BY OtpisS.PDVStopa "
            mTableOtpis = SelectResult(sqlText, Nothing, True)
            dgvOtpis.DataSource = mTableOtpis

            ' PovratG filtered by its own MT column.
            sqlText = " SELECT SUM(PovratS.Kolicina * PovratS.MPC) AS MPV, PovratS.PDVStopa, " & _
                " sum(PovratS.Kolicina * PovratS.NC) as NC, " & _
                " sum(PovratS.Kolicina*((PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100)-PovratS.NC)) as Marza, " & _
                " sum(PovratS.Kolicina * PovratS.Ambalaza) as Ambalaza, " & _
                " sum(PovratS.Kolicina*(PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100)) as Osnovica, " & _
                " sum((PovratS.Kolicina*(PovratS.MPC-PovratS.Ambalaza)/(1 + PovratS.PDVStopa/100))*PovratS.PDVStopa/100) as PDV " & _
            " FROM PovratG INNER JOIN " & _
                " PovratS ON PovratG.ID = PovratS.IDGlave " & _
                " WHERE MT =" & cboMT.SelectedValue & " AND Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' "
            sqlText &= " AND PovratG.Zakljuceno = 1 AND PovratG.Storno = 0"
            sqlText &= " GROUP BY PovratS.PDVStopa "
            mTablePovrat = SelectResult(sqlText, Nothing, True)
            dgvPovrat.DataSource = mTablePovrat
        End If

    End Sub

    ''' <summary>
    ''' Closes the form without printing.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report from the tables the last btnPrikazi produced; it does not re-query.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim objRpt As New rptFinancijskiPoDokumentima
        ' Each subreport name must match a subreport inside rptFinancijskiPoDokumentima, and the
        ' tables carry the column names the queries gave them.
        objRpt.Subreports("subrptFinDokMSUlaz").SetDataSource(mTableMSUlaz)
        objRpt.Subreports("subrptFinDokMSIzlaz").SetDataSource(mTableMSIzlaz)
        objRpt.Subreports("subrptFinDokOtpis").SetDataSource(mTableOtpis)
        objRpt.Subreports("subrptFinDokPovrat").SetDataSource(mTablePovrat)
        ' The main report's own data is the PrimkeG totals.
        objRpt.SetDataSource(mTablePrimka)
        ' Shows the report on the shared frmCR instance, replacing whatever that viewer displayed
        ' before.
        frmCR.CrystalReportViewer1.ReportSource = objRpt
        ' Each caption is produced by ml_string from a numeric key and a literal text, and its
        ' result is passed as a report parameter.
        objRpt.SetParameterValue("NazivDokumenta", ml_string(6495, "FINANCIJSKI PREGLED DOKUMENATA"))
        objRpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        objRpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
        objRpt.SetParameterValue("mPrimka", ml_string(1995, "Primka"))
        objRpt.SetParameterValue("mNC", ml_string(117, "NC"))
        objRpt.SetParameterValue("mMarza", ml_string(1034, "Marža"))
        objRpt.SetParameterValue("mOsnovica", ml_string(1989, "Osnovica"))
        objRpt.SetParameterValue("mPDV", ml_string(875, "PDV"))
        objRpt.SetParameterValue("mPDVStopa", ml_string(1791, "PDVStopa"))
        objRpt.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
        objRpt.SetParameterValue("mMPV", ml_string(472, "MPV"))
        objRpt.SetParameterValue("mUkupnoOsnovica", ml_string(6496, "UKUPNO OSNOVICA:"))
        objRpt.SetParameterValue("mUkupnoPDV", ml_string(6497, "UKUPNO PDV:"))
        objRpt.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
        ' Header details come from module-level values set elsewhere; MB receives mOIB.
        objRpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        objRpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        objRpt.SetParameterValue("Tel", mTelefon)
        objRpt.SetParameterValue("Fax", mFax)
        objRpt.SetParameterValue("Ziro", mZiro)
        objRpt.SetParameterValue("MB", mOIB)
        objRpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        objRpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        objRpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        objRpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
        ' Footer line: application version as Major.Minor.Build, then machine name, user name and
        ' the print timestamp.
        objRpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
        My.Application.Info.Version.Minor & "." & _
        My.Application.Info.Version.Build & _
        ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' The header takes the current combo text and the dates the totals were last queried with.
        objRpt.SetParameterValue("MT", cboMT.Text)
        objRpt.SetParameterValue("DatumOd", mPrikazOd)
        objRpt.SetParameterValue("DatumDo", mPrikazDo)
        ' Maximizes the viewer before showing it.
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    ''' <summary>
    ''' Enter acts like Tab, moving focus to the next control; the two date pickers do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Empties every result table when the selection changes, so a print cannot pair the new combo
    ''' text with totals from the old MT value. Clear removes rows but keeps each table and its
    ''' columns, so the grids stay bound and just show no rows. Changing the dates does not clear
    ''' anything.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

        ' Each table is checked first because it stays Nothing until btnPrikazi has run once.
        If Not IsNothing(mTablePrimka) Then
            mTablePrimka.Clear()
        End If
        If Not IsNothing(mTableMSUlaz) Then
            mTableMSUlaz.Clear()
        End If

        If Not IsNothing(mTableMSIzlaz) Then
            mTableMSIzlaz.Clear()
        End If

        If Not IsNothing(mTableOtpis) Then
            mTableOtpis.Clear()
        End If
        If Not IsNothing(mTablePovrat) Then
            mTablePovrat.Clear()
        End If
        If Not IsNothing(mTableMPR) Then
            mTableMPR.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Same Enter-to-Tab behaviour as the combo.
    ''' </summary>
    Private Sub dtpOd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub dtpDo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Controls must exist before colours are applied, so InitializeComponent runs first.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' The form background is set to whatever postavi_boje returns for this form.
        Me.BackColor = postavi_boje(Me)

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
