' Builds a cash register settlement overview for one MT value and a date range, and prints it
' through a Crystal Reports document. Loading the form fills the MT combo, which rebuilds the
' register combo, and sets the range to the current month. btnPrikazi_Click first queries summed
' sales per day, or per Z and day when a single register is chosen. For each result row it then
' runs two tax-sum queries, for rates 0 and 17, and binds the combined table to the grid.
' btnIspis_Click prints whatever the grid holds, so Prikazi must run first, and the report's
' header parameters are read from the controls at print time.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public Class frmPregledObracunaBlagajne_BIH

    ''' <summary>
    ''' Builds the grid table row by row: one query yields the sales totals, and each returned row
    ''' triggers two more tax queries, so N grouped rows cost 1 + 2N round trips. Which of four
    ''' query shapes runs depends on two inputs: rbSrepkom (all payments, or payments whose Vrsta is
    ''' not 2) and whether the register value is 0.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim Upit, UpitPDV As String
        Dim dtGlave, dtPorezi As DataTable
        Upit = ""

        dtGlave = Nothing
        dtPorezi = Nothing

        Try
            ' Paired with the poruka_radim(True, ...) calls on both the success path and the error
            ' path. DoEvents processes pending window messages before the queries below block the
            ' UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            'GREŠKA
        End Try

        ' btnIspis_Click reads the grid cells by these same column names and rebuilds a table with
        ' the same names and types, so renaming a column here means renaming it there too.
        Dim dt As New DataTable
        Dim Z As New DataColumn("Z", GetType(System.Int64))
        Dim Datum As New DataColumn("Datum", GetType(System.DateTime))
        Dim OsnPDV0 As New DataColumn("OsnPDV0", GetType(System.Decimal))
        Dim PDV0 As New DataColumn("PDV0", GetType(System.Decimal))
        Dim OsnPDV17 As New DataColumn("OsnPDV17", GetType(System.Decimal))
        Dim PDV17 As New DataColumn("PDV17", GetType(System.Decimal))
        Dim Iznos As New DataColumn("Iznos", GetType(System.Decimal))

        dt.Columns.Add(Z)
        dt.Columns.Add(Datum)
        dt.Columns.Add(OsnPDV0)
        dt.Columns.Add(PDV0)
        dt.Columns.Add(OsnPDV17)
        dt.Columns.Add(PDV17)
        dt.Columns.Add(Iznos)

        Dim drPorezi, drGlave As DataRow
        Dim dtvPorezi As DataView
        Dim VrstaIspisa As Boolean
        Dim Kasa As Integer
        Dim MT As Integer
        Dim DatumOd, DatumDo As DateTime


        ' True counts sales of every payment type; False selects the queries that drop payment
        ' rows whose VrstePlacanja.Vrsta is 2.
        VrstaIspisa = rbSrepkom.Checked
        ' 0 is the synthetic " SVE BRIVOVIK" row added in cboMT_SelectedValueChanged. It switches
        ' grouping from (Z, day, Godina) to just (day, Godina), and the tax lookups from Z to
        ' date.
        Kasa = cboKasa.SelectedValue
        MT = cboMT.SelectedValue

        ' Only the date part is used: the queries format DatumOd as that day's midnight and
        ' DatumDo with 23:59:59, so both end days are included in full.
        DatumOd = dtpDatumOd.Value
        DatumDo = dtpDatumDo.Value

        Dim i As Integer

        'Utvrđivanje da li je kasa sa Z-ovima ili bez
        If Kasa = 0 Then
            dgvPregledObracunaBlagajne.Columns("Z").Visible = False
        Else
            dgvPregledObracunaBlagajne.Columns("Z").Visible = True
        End If

        Try
            ' Each line contributes kolicina × mpc, reduced first by its own Popust percent and
            ' then by the header's Popust percent. For example, 2 × 10 with a 10% line discount
            ' and a 5% header discount gives 20 × 0.9 × 0.95 = 17.1. In SQL Server,
            ' CAST(FLOOR(CAST(Datum AS FLOAT)) AS DATETIME) drops the time of day, so all sales
            ' from the same day fall into one group.
            If VrstaIspisa Then
                ' With value 0 there is no Kasa filter and no Z in the result, so rows are per day
                ' and Godina. With a single register the grouping adds Z and the rows are ordered
                ' by Z, so a Z that spans midnight yields two rows, one per day.
                If Kasa = 0 Then

                    ' upit za podatke
                    dtGlave = SelectResult(" select CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID  where MprGlava.MT=" & MT & " and MprGlava.Datum between '" & Format(DatumOd, "yyyy-MM-dd") & "' and '" & Format(DatumDo, "yyyy-MM-dd 23:59:59") & "' Group by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina order by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME)", Nothing, True)

                Else
                    ' upit za podatke
                    dtGlave = SelectResult(" select Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID  where MprGlava.MT=" & MT & " and MprGlava.Kasa=" & Kasa & " and MprGlava.Datum between '" & Format(DatumOd, "yyyy-MM-dd") & "' and '" & Format(DatumDo, "yyyy-MM-dd 23:59:59") & "' Group by MprGlava.Z, CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina order by MprGlava.Z ", Nothing, True)

                End If

            Else
                ' The derived table X joins each header to its payments and keeps only payment
                ' rows whose Vrsta is not 2. It then groups by header ID, so a header paid in
                ' several parts appears once and its lines are not summed twice. A header stays in
                ' the result if at least one of its payments passes the filter.
                If Kasa = 0 Then
                    ' upit za podatke uslov da se ne uzimaju u obzir frakture
                    dtGlave = SelectResult("SELECT x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke INNER JOIN (select MPRGlava.id ,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust  from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                    " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(DatumOd, "yyyy-MM-dd") & "' and '" & Format(DatumDo, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & MT & ") group by MPRGlava.ID,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X on MprStavke.ID=X.ID group by x.Dat, x.Godina order by x.Dat", Nothing, True)

                Else
                    ' upit za podatke
                    ' uslov da se ne uzimaju u obzir frakture
                    dtGlave = SelectResult("SELECT x.Z, x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke INNER JOIN (select MPRGlava.id, MPRGlava.Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust  from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                    " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(DatumOd, "yyyy-MM-dd") & "' and '" & Format(DatumDo, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & Kasa & ") group by MPRGlava.ID,MPRGlava.Z,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X on MprStavke.ID=X.ID group by x.Z, x.Dat, x.Godina order by x.Z", Nothing, True)

                End If
            End If

            ' If the header query returns no rows, the loop body never runs and the grid is bound
            ' to an empty table.
            For i = 0 To dtGlave.Rows.Count - 1

                drGlave = dt.NewRow()
                'ako kasa ima z-ove
                If Kasa = 0 Then
                    drGlave("Z") = 0
                Else
                    drGlave("Z") = dtGlave.Rows(i).Item("Z")
                End If

                drGlave("Datum") = dtGlave.Rows(i).Item("Dat")
                drGlave("Iznos") = dtGlave.Rows(i).Item("Izn")

                If VrstaIspisa Then
                    ' For all registers, taxes are matched to the row's day (Dat is midnight, so
                    ' the range covers that whole day). For one register, they are matched by Z
                    ' together with Godina and the row's day.
                    If Kasa = 0 Then
                        ' upit za podatke
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in (Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        ' upit za podatke
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in (Select ID From MprGlava where MT=" & MT & " and Kasa=" & Kasa & " and Z=" & dtGlave.Rows(i).Item("Z") & " and Godina=" & dtGlave.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                Else
                    ' Uses the same matching as the branch above, plus the payment join that drops
                    ' Vrsta 2. The join can list a header once per payment, but the IN test only
                    ' needs it once, so tax amounts are not multiplied.
                    If Kasa = 0 Then
                        ' upit za podatke uslov da se ne uzimaju u obzir frakture
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else

                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & Kasa & " and Z=" & dtGlave.Rows(i).Item("Z") & " and Godina=" & dtGlave.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)

                    End If
                End If
                ' SUM with no matching rows still returns one row holding NULL, so Rows(0) always
                ' exists. DBNull here means no 0% tax record for this group, and it is shown as 0.
                If IsDBNull(dtPorezi.Rows(0).Item("Osn")) Then
                    drGlave("OsnPDV0") = 0
                Else
                    drGlave("OsnPDV0") = dtPorezi.Rows(0).Item("Osn")
                End If
                If IsDBNull(dtPorezi.Rows(0).Item("Por")) Then
                    drGlave("PDV0") = 0
                Else
                    drGlave("PDV0") = dtPorezi.Rows(0).Item("Por")
                End If

                ' This second lookup is identical to the first except for Stopa=17. Only rates 0
                ' and 17 with VrstaPoreza 0 are reported, so sales at any other rate count in
                ' Iznos but appear in neither tax column.
                If VrstaIspisa Then
                    If Kasa = 0 Then
                        ' upit za podatke
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=17 and id in (Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        ' upit za podatke
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=17 and id in (Select ID From MprGlava where MT=" & MT & " and Kasa=" & Kasa & " and Z=" & dtGlave.Rows(i).Item("Z") & " and Godina=" & dtGlave.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                Else
                    If Kasa = 0 Then
                        ' upit za podatke uslov da se ne uzimaju u obzir frakture
                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=17 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else

                        dtPorezi = SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=17 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & Kasa & " and Z=" & dtGlave.Rows(i).Item("Z") & " and Godina=" & dtGlave.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtGlave.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)

                    End If
                End If

                ' Same DBNull-to-zero rule as for the 0% columns.
                If IsDBNull(dtPorezi.Rows(0).Item("Osn")) Then
                    drGlave("OsnPDV17") = 0
                Else
                    drGlave("OsnPDV17") = dtPorezi.Rows(0).Item("Osn")
                End If
                If IsDBNull(dtPorezi.Rows(0).Item("Por")) Then
                    drGlave("PDV17") = 0
                Else
                    drGlave("PDV17") = dtPorezi.Rows(0).Item("Por")
                End If

                ' Rows are added in the header query's order (by day, or by Z for a single
                ' register), which is the order the grid shows and btnIspis_Click copies.
                dt.Rows.Add(drGlave)


            Next

            ' Binding happens only after every row is built, so a failure part-way leaves the grid
            ' with its previous data and the error box is shown instead.
            dgvPregledObracunaBlagajne.DataSource = dt

            poruka_radim(True, "", "")
        Catch ex As Exception

            ' Shows a fixed localized message; unlike btnIspis_Click, the exception text is not
            ' displayed.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5039, "GREŠKA PRI UČITAVANJU PREGLEDA OBRAČUNA BLAGAJNE."), ml_string(5040, "PREGLED OBRAČUNA BLAGAJNE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints the grid contents rather than querying again, so the printed rows are exactly the
    ''' ones last shown.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' A Rows.Count of zero also covers the case where Prikazi was never run.
        If dgvPregledObracunaBlagajne.Rows.Count = 0 Then
            Exit Sub
        End If


        Dim Upit As String
        Upit = ""
        Dim dtTemp, dtGlave, dtPorezi As DataTable

        dtGlave = Nothing
        dtPorezi = Nothing
        dtTemp = Nothing

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
            'GREŠKA
        End Try

        Dim dt As New DataTable
        Dim Z As New DataColumn("Z", GetType(System.Int64))
        Dim Datum As New DataColumn("Datum", GetType(System.DateTime))
        Dim OsnPDV0 As New DataColumn("OsnPDV0", GetType(System.Decimal))
        Dim PDV0 As New DataColumn("PDV0", GetType(System.Decimal))
        Dim OsnPDV17 As New DataColumn("OsnPDV17", GetType(System.Decimal))
        Dim PDV17 As New DataColumn("PDV17", GetType(System.Decimal))
        Dim Iznos As New DataColumn("Iznos", GetType(System.Decimal))

        dt.Columns.Add(Z)
        dt.Columns.Add(Datum)
        dt.Columns.Add(OsnPDV0)
        dt.Columns.Add(PDV0)
        dt.Columns.Add(OsnPDV17)
        dt.Columns.Add(PDV17)
        dt.Columns.Add(Iznos)

        Dim drPorezi, drGlave As DataRow
        Dim dtvPorezi As DataView
        Dim Kasa, i As Integer

        Try
            ' The copy runs in its own Try with an empty Catch. A failure stops the copy, and the
            ' report is still built from the rows copied before it.
            For i = 0 To dgvPregledObracunaBlagajne.Rows.Count - 1

                drGlave = dt.NewRow()

                drGlave("Z") = dgvPregledObracunaBlagajne.Rows(i).Cells("Z").Value
                drGlave("Datum") = dgvPregledObracunaBlagajne.Rows(i).Cells("Datum").Value
                drGlave("OsnPDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV0").Value
                drGlave("PDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV0").Value
                drGlave("OsnPDV17") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV17").Value
                drGlave("PDV17") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV17").Value
                drGlave("Iznos") = dgvPregledObracunaBlagajne.Rows(i).Cells("Iznos").Value

                dt.Rows.Add(drGlave)

            Next
        Catch ex As Exception

        End Try

        Try
            ' A new report object is created for every print and handed to frmCR's viewer.
            ' Parameters are set on that same object afterwards.
            Dim rptPregledObracunaBlagajne_Imp As New rptPregledObracunaBlagajne_BIH
            rptPregledObracunaBlagajne_Imp.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rptPregledObracunaBlagajne_Imp
            ' The company header values come from modSmartOffice fields. The label texts below go
            ' through ml_string with a number and a fallback text, like the other captions in this
            ' form.
            rptPregledObracunaBlagajne_Imp.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("Tel", modSmartOffice.mTelefon)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("Fax", modSmartOffice.mFax)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("Ziro", modSmartOffice.mZiro)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("MB", modSmartOffice.mMB)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("OIB", modSmartOffice.mOIB)

            rptPregledObracunaBlagajne_Imp.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptPregledObracunaBlagajne_Imp.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptPregledObracunaBlagajne_Imp.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptPregledObracunaBlagajne_Imp.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rptPregledObracunaBlagajne_Imp.SetParameterValue("mOIB", ml_string(3302, "PIB:"))

            ' These values are read from the controls now, so changing the dates, MT or register
            ' after Prikazi prints the new choices above the old rows.
            rptPregledObracunaBlagajne_Imp.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("MT", cboMT.Text)
            rptPregledObracunaBlagajne_Imp.SetParameterValue("Kasa", cboKasa.Text)

            If rbSrepkom.Checked = True Then
                rptPregledObracunaBlagajne_Imp.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
            Else
                rptPregledObracunaBlagajne_Imp.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))
            End If

            ' For value 0, setting both Z report objects to zero width hides them, matching the
            ' hidden grid column.
            If cboKasa.SelectedValue = 0 Then
                rptPregledObracunaBlagajne_Imp.Section2.ReportObjects("txtZ").Width = 0
                rptPregledObracunaBlagajne_Imp.Section3.ReportObjects("Z1").Width = 0
            End If

            'BILJEZIMO U REPORT, VERZIJU PROGRAMA, DATUM I KORISNIKA
            Call rptPregledObracunaBlagajne_Imp.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The viewer form is shown only after every parameter is set; the next call ends the
            ' busy state started at the top.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(5040, "PREGLED OBRAČUNA BLAGAJNE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub


    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus
    End Sub


    Private Sub cboKasa_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKasa.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Rebuilds the register list each time MT changes, so registers from the previously selected
    ''' MT are replaced. Errors are swallowed and leave the previous list in place. The Config part
    ''' of the union yields one entry for each row of Config.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

        Try
            ' The Config row provides the " SVE BRIVOVIK" entry with BrBrivovik 0, which the rest of the
            ' form treats as all registers. Ordering by BrBrivovik keeps it ahead of registers with
            ' positive numbers.
            cboKasa.DataSource = SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            ' DisplayMember and ValueMember are set after DataSource, so SelectedValue is the
            ' BrBrivovik number only from here on. btnPrikazi_Click compares that number with 0
            ' and puts it into its queries.
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            cboKasa.Enabled = True

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Only MT rows with Aktivan=1 are offered, ordered by MT, so the first active MT is selected
    ''' initially.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajne_BIH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable

        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Called directly once ValueMember is set, so the register list is built with the selected
        ' row's MT number. Change events raised while DataSource was being assigned can see
        ' SelectedValue before ValueMember exists.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        ' The default range is the current month: DateSerial(y, m, 1) to DateSerial(y, m,
        ' DaysInMonth), for example days 1 to 30 for a 30-day month.
        dtpDatumOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

    End Sub

    ''' <summary>
    ''' Clears the first-row selection the grid applies after binding, so no row appears selected.
    ''' </summary>
    Private Sub dgvPregledObracunaBlagajne_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPregledObracunaBlagajne.DataBindingComplete
        dgvPregledObracunaBlagajne.ClearSelection()
    End Sub

    ''' <summary>
    ''' Besides the designer setup, sets the back colour from postavi_boje. It also assigns a new
    ''' MsgBoxLocalizer to the static Localizer.Active, which changes DevExpress editor texts for
    ''' the whole application, not only for this form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
