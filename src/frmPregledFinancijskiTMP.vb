' Lets the user pick an MT from cboMT and a date range, then sums invoice data with SQL and shows
' payment totals per payment type in dgvFinPregled. btnPrikazi_Click fills the table fields, lblPN
' and lblPN_Virman, and saves the period in mPrikazOd/mPrikazDo. btnIspis_Click reads that same
' state to build rptPregledFinancijski and its three subreports, so figures only reach the report
' after Prikazi has run. Changing cboMT empties the tables and labels, so Prikazi has to be run
' again before printing.
Imports System.Data.SqlClient


Public Class frmPregledFinancijskiTMP

    ''' <summary>
    ''' Payment totals per payment type (IDPlacanja, NazivPlacanja, IznosPlacanja). Bound to the
    ''' grid and used as the main report data source.
    ''' </summary>
    Dim mTable As DataTable = Nothing
    ''' <summary>
    ''' Tax totals per Stopa, counting only invoices that have at least one payment whose
    ''' VrstePlacanja.Vrsta is not 3. Used by subreport rptFinMPRZakljuceno.
    ''' </summary>
    Dim mTable1 As DataTable = Nothing
    ''' <summary>
    ''' Tax totals per Stopa for invoices with at least one Vrsta = 3 payment. An invoice with
    ''' payments of both kinds is counted here and in mTable1.
    ''' </summary>
    Dim mTable2 As DataTable = Nothing
    ''' <summary>
    ''' Same shape as mTable, but only payment types with Vrsta = 3. Used by subreport
    ''' subrptFinVirman.
    ''' </summary>
    Dim mTable3 As DataTable = Nothing
    ''' <summary>
    ''' Scratch table that btnPrikazi_Click reuses for two one-row sums. Only the label text built
    ''' from each sum outlives the query.
    ''' </summary>
    Dim mTableAmb As DataTable = Nothing
    ''' <summary>
    ''' Start and end of the period whose data was last loaded. The report prints these, not the
    ''' pickers' current values.
    ''' </summary>
    Dim mPrikazOd As Date
    Dim mPrikazDo As Date

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress property, so this swaps the localizer for every
        ' DevExpress editor in the process, not only this form's.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledFinancijskiTMP_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UNION adds one row with MT 0 as the "all" choice, and UNION drops the duplicates the
        ' constant select gives for each MT row. ORDER BY 1 sorts by the MT value, so 0 comes
        ' before positive codes. If the MT table is empty, no rows come back at all, not even the
        ' 0 row.
        Dim dt As DataTable = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)


        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default MT is read from the registry settings of "Bratenex", section "OM", key
        ' "DefMT". A missing key gives "0", which selects the combined row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' inicijalno prikazujem prvo i zadnji dan u tekućem mjesecu
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DateSerial returns midnight. Queries add 23:59:59 to the end date, so the whole last day
        ' is counted; for February 2024, DaysInMonth gives 29.
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
        ' Saved here too, so a report printed before any Prikazi still has a period to show.
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Both branches run the same six queries in the same order. With MT 0, the queries join MT and
    ''' keep only rows where Aktivan=1. With any other MT, they filter on RacuniG.MT and do not
    ''' check Aktivan.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value
        ' The wait message has its own Try, so a failure while showing it does not stop the
        ' queries. DoEvents lets it paint before the blocking database calls.
        Try
            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Try

            Dim query = ""

            ' 0 is the synthetic row added on load.
            If cboMT.SelectedValue = 0 Then

                ' BETWEEN includes both ends. With dtpDo on the 31st, invoices up to 31 23:59:59
                ' are counted. One row comes back for each IDPlacanja/Naziv pair.
                query = " SELECT RacuniP.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(RacuniP.Iznos) AS IznosPlacanja " & _
               " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
               " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
               " Inner join MT on RacuniG.MT = MT.MT " & _
               " WHERE RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MT.Aktivan=1 " & _
               " GROUP BY RacuniP.IDPlacanja, VrstePlacanja.Naziv "


                mTable = modSmartOffice.SelectResult(query, Nothing, True)
                dgvFinPregled.DataSource = mTable

                ' Same as the grid query, limited to payment types with Vrsta = 3.
                query = " SELECT RacuniP.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(RacuniP.Iznos) AS IznosPlacanja " & _
              " FROM RacuniG INNER JOIN  RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
              " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
              " Inner join MT on RacuniG.MT = MT.MT " & _
              " WHERE RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MT.Aktivan=1 " & _
              " AND VrstePlacanja.Vrsta = 3 " & _
              " GROUP BY RacuniP.IDPlacanja, VrstePlacanja.Naziv "
                mTable3 = modSmartOffice.SelectResult(query, Nothing, True)

                ' EXISTS tests the payment type without joining RacuniP. A join would repeat each
                ' tax line once per payment row of the invoice and inflate the sums.
                query = " SELECT RacuniPorezi.Stopa, sum(RacuniPorezi.Osnovica) AS Osnovica , sum(RacuniPorezi.IznosPoreza)  AS IznosPoreza " & _
                   " FROM RacuniG INNER JOIN " & _
                   " RacuniPorezi ON RacuniG.ID = RacuniPorezi.ID " & _
                " Inner join MT on RacuniG.MT = MT.MT " & _
                   " WHERE RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MT.Aktivan=1 " & _
                   " AND EXISTS (SELECT 1 FROM RacuniP INNER JOIN VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID WHERE RacuniP.ID = RacuniG.ID AND VrstePlacanja.Vrsta <> 3) " & _
                   " GROUP BY RacuniPorezi.Stopa "
                mTable1 = modSmartOffice.SelectResult(query, Nothing, True)


                query = " SELECT RacuniPorezi.Stopa, sum(RacuniPorezi.Osnovica) AS Osnovica , sum(RacuniPorezi.IznosPoreza)  AS IznosPoreza " & _
                   " FROM RacuniG INNER JOIN " & _
                   " RacuniPorezi ON RacuniG.ID = RacuniPorezi.ID " & _
                " Inner join MT on RacuniG.MT = MT.MT " & _
                   " WHERE RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MT.Aktivan=1 " & _
                   " AND EXISTS (SELECT 1 FROM RacuniP INNER JOIN VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID WHERE RacuniP.ID = RacuniG.ID AND VrstePlacanja.Vrsta = 3) " & _
                   " GROUP BY RacuniPorezi.Stopa "
                mTable2 = modSmartOffice.SelectResult(query, Nothing, True)

                ' The inner select groups by RacuniG.ID, so each invoice appears once however many
                ' matching payments it has. That keeps its RacuniS lines from being counted twice.
                query = "SELECT sum(RacuniS.Kolicina*RacuniS.Ambalaza) as Amb " & _
                  " FROM RacuniS INNER JOIN " & _
                  " (select RacuniG.id from RacuniG inner join RacuniP on RacuniG.ID=RacuniP.ID " & _
                  " inner join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID " & _
                  " inner join MT on RacuniG.MT = MT.MT " & _
                  " where(VrstePlacanja.Vrsta <> 3) and MT.Aktivan=1 " & _
                  " and RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                  " group by RacuniG.ID ) X " & _
                  " on RacuniS.ID=X.ID "

                mTableAmb = modSmartOffice.SelectResult(query, Nothing, True)

                ' SUM over no rows still returns one row, holding NULL, so Rows(0) exists. NULL is
                ' shown as 0.
                If IsDBNull(mTableAmb.Rows(0).Item("Amb")) Then
                    lblPN.Text = 0
                Else
                    lblPN.Text = Format(mTableAmb.Rows(0).Item("Amb"), "#,##0.00")
                End If

                ' The outer SUM wraps the one-row inner result and gives the same single Amb
                ' column as the previous query.
                query = "Select sum(x.Amb) as Amb from " & _
              "(SELECT sum(RacuniS.Kolicina*RacuniS.Ambalaza) as Amb" & _
                " FROM RacuniS INNER JOIN" & _
                " (select RacuniG.id from RacuniG inner join RacuniP on RacuniG.ID=RacuniP.ID" & _
                " inner join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID" & _
                " inner join MT on RacuniG.MT = MT.MT" & _
                " where(VrstePlacanja.Vrsta = 3) and MT.Aktivan=1" & _
                " and RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " group by RacuniG.ID ) X" & _
                " on RacuniS.ID=X.ID)X"

                mTableAmb = modSmartOffice.SelectResult(query, Nothing, True)

                If IsDBNull(mTableAmb.Rows(0).Item("Amb")) Then
                    lblPN_Virman.Text = 0
                Else
                    lblPN_Virman.Text = Format(mTableAmb.Rows(0).Item("Amb"), "#,##0.00")
                End If


            Else
                ' The selected value is written straight into the SQL text, as a number.
                query = "SELECT RacuniP.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(RacuniP.Iznos) AS IznosPlacanja " & _
                "FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                "VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                "WHERE RacuniG.MT=" & cboMT.SelectedValue & _
                " AND RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                "GROUP BY RacuniP.IDPlacanja, VrstePlacanja.Naziv"

                mTable = modSmartOffice.SelectResult(query, Nothing, True)
                dgvFinPregled.DataSource = mTable

                query = " SELECT RacuniP.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(RacuniP.Iznos) AS IznosPlacanja " & _
              " FROM RacuniG INNER JOIN  RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
              " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
              " WHERE RacuniG.MT=" & cboMT.SelectedValue & " AND RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
              " AND VrstePlacanja.Vrsta = 3 " & _
              " GROUP BY RacuniP.IDPlacanja, VrstePlacanja.Naziv "

                mTable3 = modSmartOffice.SelectResult(query, Nothing, True)

                query = " SELECT RacuniPorezi.Stopa, sum(RacuniPorezi.Osnovica) AS Osnovica , sum(RacuniPorezi.IznosPoreza)  AS IznosPoreza " & _
                " FROM RacuniG INNER JOIN " & _
                " RacuniPorezi ON RacuniG.ID = RacuniPorezi.ID " & _
                " WHERE RacuniG.MT=" & cboMT.SelectedValue & " AND RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " AND EXISTS (SELECT 1 FROM RacuniP INNER JOIN VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID WHERE RacuniP.ID = RacuniG.ID AND VrstePlacanja.Vrsta <> 3) " & _
                " GROUP BY RacuniPorezi.Stopa "
                mTable1 = modSmartOffice.SelectResult(query, Nothing, True)


                query = " SELECT RacuniPorezi.Stopa, sum(RacuniPorezi.Osnovica) AS Osnovica , sum(RacuniPorezi.IznosPoreza)  AS IznosPoreza " & _
                " FROM RacuniG INNER JOIN " & _
                " RacuniPorezi ON RacuniG.ID = RacuniPorezi.ID " & _
                " WHERE RacuniG.MT=" & cboMT.SelectedValue & " AND RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                " AND EXISTS (SELECT 1 FROM RacuniP INNER JOIN VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID WHERE RacuniP.ID = RacuniG.ID AND VrstePlacanja.Vrsta = 3) " & _
                " GROUP BY RacuniPorezi.Stopa "
                mTable2 = modSmartOffice.SelectResult(query, Nothing, True)

                query = "SELECT sum(RacuniS.Kolicina*RacuniS.Ambalaza) as Amb " & _
             " FROM RacuniS INNER JOIN " & _
             " (select RacuniG.id from RacuniG inner join RacuniP on RacuniG.ID=RacuniP.ID " & _
             " inner join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID " & _
             " where(VrstePlacanja.Vrsta <> 3) " & _
             " and RacuniG.MT=" & cboMT.SelectedValue & " and RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
             " group by RacuniG.ID ) X " & _
             " on RacuniS.ID=X.ID "

                mTableAmb = modSmartOffice.SelectResult(query, Nothing, True)
                If IsDBNull(mTableAmb.Rows(0).Item("Amb")) Then
                    lblPN.Text = 0
                Else
                    lblPN.Text = Format(mTableAmb.Rows(0).Item("Amb"), "#,##0.00")
                End If

                query = "Select sum(x.Amb) as Amb from " & _
                     "(SELECT sum(RacuniS.Kolicina*RacuniS.Ambalaza) as Amb" & _
                    " FROM RacuniS INNER JOIN" & _
                    " (select RacuniG.id from RacuniG inner join RacuniP on RacuniG.ID=RacuniP.ID" & _
                    " inner join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID" & _
                    " where(VrstePlacanja.Vrsta = 3)" & _
                    " and RacuniG.MT=" & cboMT.SelectedValue & " and RacuniG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                    " group by RacuniG.ID ) X" & _
                    " on RacuniS.ID=X.ID)X"

                mTableAmb = modSmartOffice.SelectResult(query, Nothing, True)

                If IsDBNull(mTableAmb.Rows(0).Item("Amb")) Then
                    lblPN_Virman.Text = 0
                Else
                    lblPN_Virman.Text = Format(mTableAmb.Rows(0).Item("Amb"), "#,##0.00")
                End If
            End If

            ' Hides the wait message once all results are in place.
            modSmartOffice.poruka_radim(True, "", "")

        Catch ex As Exception
            ' The grid and both labels are reset, so earlier figures are not left on screen after
            ' a failure. The table fields keep whatever the queries before the failing one
            ' assigned.
            modSmartOffice.poruka_radim(True, "", "")
            dgvFinPregled.DataSource = Nothing
            lblPN.Text = 0
            lblPN_Virman.Text = 0
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report from the state the last btnPrikazi_Click left behind. Nothing is queried
    ''' here.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click


        Try
            modSmartOffice.poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try


        Try
            Dim report As New rptPregledFinancijski

            ' Subreports are looked up by name, so these strings must match the subreports defined
            ' in rptPregledFinancijski.
            report.Subreports.Item("rptFinMPRZakljuceno").SetDataSource(mTable1)
            report.Subreports.Item("subrptFinMPRVirmani").SetDataSource(mTable2)


            report.Subreports.Item("subrptFinVirman").SetDataSource(mTable3)


            report.SetDataSource(mTable)

            frmCR.CrystalReportViewer1.ReportSource = report

            ' Each caption goes through ml_string with a numeric key and Croatian default text.
            report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            report.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            report.SetParameterValue("mNazivPlacanja", ml_string(514, "Naziv plaćanja"))
            report.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            report.SetParameterValue("mUkupnoGotKar", ml_string(6494, "UKUPNO GOTOVINA + KARTICE:"))

            report.SetParameterValue("NaslovDokumenta", ml_string(5061, "FINANCIJSKI PREGLED REALIZACIJE"))
            ' The header fields come from the mNazivKorisnika, mAdresaKorisnika, mTelefon, mFax,
            ' mZiro and mOIB values.
            report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            report.SetParameterValue("Tel", mTelefon)
            report.SetParameterValue("Fax", mFax)
            report.SetParameterValue("Ziro", mZiro)
            report.SetParameterValue("MB", mOIB)
            report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            report.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer combines the version's major, minor and build numbers with the machine
            ' name, the user name and the print time.
            report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            report.SetParameterValue("MT", cboMT.Text)
            ' The saved period is used, so the printed dates match the loaded data even if the
            ' pickers changed after Prikazi.
            report.SetParameterValue("DatumOd", mPrikazOd)
            report.SetParameterValue("DatumDo", mPrikazDo)

            report.SetParameterValue("VrstaRacuna", ml_string(4990, "NEZAKLJUČENI RAČUNI"))

            ' With a numeric left operand, VB converts the label text to a number. The label holds
            ' either "0" or the sum formatted as "#,##0.00".
            report.SetParameterValue("PovNak", 0 + lblPN.Text)
            report.SetParameterValue("PovNak_Virman", 0 + lblPN_Virman.Text)

            ' frmCR is shown maximized with the report already attached to its viewer.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            modSmartOffice.poruka_radim(True, "", "")
        Catch ex As Exception
            modSmartOffice.poruka_radim(True, "", "")
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub

    ''' <summary>
    ''' This clears the grid rows when the cost centre changes, so totals of the previous selection
    ''' are not shown under the new one. It also fires while the DataSource is set on load, when
    ''' mTable is still Nothing. The subreport tables are cleared and the deposit labels reset to 0 as
    ''' well.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

        If Not IsNothing(mTable) Then
            mTable.Clear()
        End If
        If Not IsNothing(mTable1) Then mTable1.Clear()
        If Not IsNothing(mTable2) Then mTable2.Clear()
        If Not IsNothing(mTable3) Then mTable3.Clear()
        lblPN.Text = 0
        lblPN_Virman.Text = 0

        ' Rebinding the emptied mTable leaves column headers with no rows. If mTable is still
        ' Nothing, the grid is simply unbound.
        dgvFinPregled.DataSource = mTable

    End Sub
End Class
