' Builds and prints a cash register summary for one MT and date range. On load the handler fills
' cboMT and then calls cboMT_SelectedValueChanged, which fills cboKasa with that MT's registers
' plus a BrBrivovik 0 entry. btnPrikazi_Click runs one main query for the totals and then two tax
' queries for each result row, and binds the assembled table to the grid. btnIspis_Click reads the
' grid by the column names btnPrikazi_Click created, so it prints only after a load. It copies the
' rows into a table with the report's column names and shows the Crystal report in frmCR.
Imports System.Data.OleDb
Imports System.Data.SqlServerCe
Imports System.Data.Sql
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports DevExpress.XtraEditors



Public Class frmPregledObracunaBlagajne_SLO

    Public Sub New()

        InitializeComponent()
        ' The background colour comes from postavi_boje. Localizer.Active is static in DevExpress,
        ' so this assignment affects every XtraEditors control in the process, not only this form.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    ''' <summary>
    ''' Fills the grid with one row per Z, or per day when the all-registers entry is chosen. Each
    ''' row holds the gross amount and the base and tax for two VAT rates. rbSrepkom selects whether
    ''' every receipt counts or only receipts filtered by payment type.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Dim upit As String = ""

        Dim RS_PDV95 As DataTable = Nothing
        Dim RS_PDV21 As DataTable = Nothing

        ' The empty Catch lets a failure in the busy indicator not stop the load. DoEvents lets
        ' the form repaint before the blocking queries run.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        ' The column names here are the ones btnIspis_Click reads back from the grid cells, so
        ' renaming one needs the same change there.
        Dim DT_Pregled As New DataTable
        Dim Col_Z As New DataColumn("Z", System.Type.GetType("System.Int64"))
        Dim Col_Datum As New DataColumn("Datum", System.Type.GetType("System.DateTime"))
        Dim Col_OsnPDV21 As New DataColumn("OsnPDV21", System.Type.GetType("System.Decimal"))
        Dim Col_PDV21 As New DataColumn("PDV21", System.Type.GetType("System.Decimal"))
        Dim Col_OsnPDV95 As New DataColumn("OsnPDV95", System.Type.GetType("System.Decimal"))
        Dim Col_PDV95 As New DataColumn("PDV95", System.Type.GetType("System.Decimal"))
        Dim Col_Iznos As New DataColumn("Iznos", System.Type.GetType("System.Decimal"))

        'dodaj kolone
        DT_Pregled.Columns.Add(Col_Z)
        DT_Pregled.Columns.Add(Col_Datum)
        DT_Pregled.Columns.Add(Col_OsnPDV21)
        DT_Pregled.Columns.Add(Col_PDV21)
        DT_Pregled.Columns.Add(Col_OsnPDV95)
        DT_Pregled.Columns.Add(Col_PDV95)
        DT_Pregled.Columns.Add(Col_Iznos)

        Dim bSrepkom As Boolean = rbSrepkom.Checked
        Dim iKasa As Integer = cboKasa.SelectedValue
        Dim iMT As Integer = cboMT.SelectedValue

        ' Only the date part of each picker is used. The lower bound is formatted as midnight, and
        ' the upper bound as 23:59:59, so the whole final day is included.
        Dim sDatumOd As DateTime = dtpDatumOd.Value
        Dim sDatumDo As DateTime = dtpDatumDo.Value

        Dim RS As DataTable = Nothing

        ' BrBrivovik 0 is the "all registers" entry added to cboKasa. Rows are then per day and carry
        ' no Z, so the column is hidden.
        If iKasa = 0 Then
            dgvPregledObracunaBlagajne.Columns("Z").Visible = False
        Else
            dgvPregledObracunaBlagajne.Columns("Z").Visible = True
        End If

        Try

            If bSrepkom Then
                If iKasa = 0 Then

                    ' Each line adds kolicina times mpc, reduced by the line discount and then by
                    ' the header discount. For example, 2 × 10.00 with a 10% line Popust and a 5%
                    ' header Popust gives 20 × 0.9 × 0.95 = 17.10. The double CAST with FLOOR
                    ' drops the time of day, so receipts from the same day group together.
                    RS = SmartOffice.SelectResult(" select CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " &
                                              " where MprGlava.MT=" & iMT &
                                              " and MprGlava.Datum between '" & Format(sDatumOd, "yyyy-MM-dd") & "' and '" & Format(sDatumDo, "yyyy-MM-dd 23:59:59") & "' Group by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina order by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME)", Nothing, True)

                Else

                    ' Grouping by Z and by the truncated date means a Z whose receipts span
                    ' midnight yields two rows, one for each day. Godina is carried along for the
                    ' tax lookup.
                    RS = SmartOffice.SelectResult(" select Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " &
                                              " where MprGlava.MT=" & iMT &
                                              " and MprGlava.Kasa=" & iKasa &
                                              " and MprGlava.Datum between '" & Format(sDatumOd, "yyyy-MM-dd") & "' and '" & Format(sDatumDo, "yyyy-MM-dd 23:59:59") & "' Group by MprGlava.Z, CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina order by MprGlava.Z ", Nothing, True)
                End If

            Else

                If iKasa = 0 Then

                    ' The derived table X joins headers to their payments and then groups by
                    ' header ID, so each receipt appears once. Without that grouping, a receipt
                    ' with two qualifying payments would have its lines summed twice. A receipt
                    ' stays in if at least one of its payments has VrstePlacanja.Vrsta other than
                    ' 2.
                    RS = SmartOffice.SelectResult("SELECT x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina " &
                                                  "FROM MprStavke INNER JOIN " &
                                                  "(select MPRGlava.id ,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust  from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " &
                                                  " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(sDatumOd, "yyyy-MM-dd") & "' and '" & Format(sDatumDo, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & iMT & ") group by MPRGlava.ID,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X " &
                                                  "on MprStavke.ID=X.ID " &
                                                  "group by x.Dat, x.Godina order by x.Dat", Nothing, True)

                Else

                    ' Same receipt filter as the all-registers variant, but limited to one Kasa
                    ' and with Z kept in X. The outer query groups by Z and day.
                    RS = SmartOffice.SelectResult("SELECT x.Z, x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina " &
                                                  "FROM MprStavke INNER JOIN " &
                                                  "(select MPRGlava.id, MPRGlava.Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust  from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " &
                                                  " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(sDatumOd, "yyyy-MM-dd") & "' and '" & Format(sDatumDo, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & iMT & " and MprGlava.Kasa=" & iKasa & ") group by MPRGlava.ID,MPRGlava.Z,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X " &
                                                  "on MprStavke.ID=X.ID " &
                                                  "group by x.Z, x.Dat, x.Godina order by x.Z", Nothing, True)

                End If

            End If

            ' An empty result leaves the loop unrun, and an empty table is still bound below.
            For i As Integer = 0 To RS.Rows.Count - 1

                Dim dRow As DataRow = DT_Pregled.NewRow

                If iKasa = 0 Then
                    ' In all-registers mode the main query returns no Z column, so a 0 is stored
                    ' to satisfy the Int64 column.
                    dRow.Item("Z") = 0
                Else
                    dRow.Item("Z") = RS.Rows(i).Item("Z")
                End If

                dRow.Item("Datum") = RS.Rows(i).Item("Dat")
                dRow.Item("Iznos") = RS.Rows(i).Item("Izn")

                ' The tax queries must use the same receipt filter as the main query, or the bases
                ' would not match Iznos. In register mode the lookup is by Z, Godina and the
                ' row's date.
                If bSrepkom Then
                    If iKasa = 0 Then
                        ' An aggregate without GROUP BY always returns exactly one row, so Rows(0)
                        ' exists even when no receipt matches. Its sums are then NULL, and the
                        ' checks below turn them into 0. Two extra queries run for every grid row.
                        RS_PDV95 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=9.5 and id in (Select ID From MprGlava where MT=" & iMT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        RS_PDV95 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=9.5 and id in (Select ID From MprGlava where MT=" & iMT & " and Kasa=" & iKasa & " and Z=" & RS.Rows(i).Item("Z") & " and Godina=" & RS.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                Else
                    If iKasa = 0 Then
                        RS_PDV95 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=9.5 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & iMT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        RS_PDV95 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=9.5 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & iMT & " and Kasa=" & iKasa & " and Z=" & RS.Rows(i).Item("Z") & " and Godina=" & RS.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                End If

                ' A DBNull here means no receipt in this row's scope carried tax at this rate, so
                ' the base and tax are shown as 0.
                If IsDBNull(RS_PDV95.Rows(0).Item("Osn")) Then
                    dRow.Item("OsnPDV95") = 0
                Else
                    dRow.Item("OsnPDV95") = RS_PDV95.Rows(0).Item("Osn")
                End If

                If IsDBNull(RS_PDV95.Rows(0).Item("Por")) Then
                    dRow.Item("PDV95") = 0
                Else
                    dRow.Item("PDV95") = RS_PDV95.Rows(0).Item("Por")
                End If

                If bSrepkom Then
                    If iKasa = 0 Then
                        ' The 22 rate sums go into the OsnPDV21 and PDV21 columns, and the 9.5
                        ' rate sums fill OsnPDV95 and PDV95.
                        RS_PDV21 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in (Select ID From MprGlava where MT=" & iMT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        RS_PDV21 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in (Select ID From MprGlava where MT=" & iMT & " and Kasa=" & iKasa & " and Z=" & RS.Rows(i).Item("Z") & " and Godina=" & RS.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                Else
                    If iKasa = 0 Then
                        RS_PDV21 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & iMT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    Else
                        RS_PDV21 = SmartOffice.SelectResult("Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in (Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & iMT & " and Kasa=" & iKasa & " and Z=" & RS.Rows(i).Item("Z") & " and Godina=" & RS.Rows(i).Item("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(RS.Rows(i).Item("Dat")), "yyyy-MM-dd 23:59:59") & "')", Nothing, True)
                    End If
                End If

                If IsDBNull(RS_PDV21.Rows(0).Item("Osn")) Then
                    dRow.Item("OsnPDV21") = 0
                Else
                    dRow.Item("OsnPDV21") = RS_PDV21.Rows(0).Item("Osn")
                End If

                If IsDBNull(RS_PDV21.Rows(0).Item("Por")) Then
                    dRow.Item("PDV21") = 0
                Else
                    dRow.Item("PDV21") = RS_PDV21.Rows(0).Item("Por")
                End If

                DT_Pregled.Rows.Add(dRow)

            Next

            ' The grid is bound only after every row has been built. A failure midway leaves the
            ' previous result on screen.
            dgvPregledObracunaBlagajne.DataSource = DT_Pregled

            poruka_radim(True, "", "")

        Catch ex As Exception

            poruka_radim(True, "", "")
            ' Only a fixed localized message is shown, so the exception text is not visible to the
            ' user.
            XtraMessageBox.Show(ml_string(5039, "GREŠKA PRI UČITAVANJU PREGLEDA OBRAČUNA BLAGAJNE."), ml_string(5040, "PREGLED OBRAČUNA BLAGAJNE"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Closes the form without any confirmation.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prints what the grid currently shows rather than querying again. Changing the pickers after
    ''' a load does not change the data, but the DatumOd, DatumDo, MT and Kasa parameters are read
    ''' from the controls at print time.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' With no rows there is nothing to print, and the busy indicator is never turned on.
        If dgvPregledObracunaBlagajne.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim upit As String = ""

        Dim RS As DataTable = Nothing
        Dim RS_PDV95 As DataTable = Nothing
        Dim RS_PDV21 As DataTable = Nothing

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try


        ' These column names must match the fields the report was designed with. They are not the
        ' grid's names, so the copy below maps each one.
        Dim DT_Pregled As New DataTable
        Dim Col_Z As New DataColumn("Z", System.Type.GetType("System.Int64"))
        Dim Col_Datum As New DataColumn("Datum", System.Type.GetType("System.DateTime"))
        Dim Col_OsnPDV0 As New DataColumn("OsnPDV0", System.Type.GetType("System.Decimal"))
        Dim Col_PDV0 As New DataColumn("PDV0", System.Type.GetType("System.Decimal"))
        Dim Col_OsnPDV17 As New DataColumn("OsnPDV17", System.Type.GetType("System.Decimal"))
        Dim Col_PDV17 As New DataColumn("PDV17", System.Type.GetType("System.Decimal"))
        Dim Col_Iznos As New DataColumn("Iznos", System.Type.GetType("System.Decimal"))

        'dodaj kolone
        DT_Pregled.Columns.Add(Col_Z)
        DT_Pregled.Columns.Add(Col_Datum)
        DT_Pregled.Columns.Add(Col_OsnPDV0)
        DT_Pregled.Columns.Add(Col_PDV0)
        DT_Pregled.Columns.Add(Col_OsnPDV17)
        DT_Pregled.Columns.Add(Col_PDV17)
        DT_Pregled.Columns.Add(Col_Iznos)

        Try

            ' If copying fails partway, the error is shown and nothing is printed.
            For i As Integer = 0 To dgvPregledObracunaBlagajne.Rows.Count - 1

                Dim dRow As DataRow = DT_Pregled.NewRow
                ' Grid values go in as they are. OsnPDV95 and PDV95 become OsnPDV0 and PDV0, and
                ' OsnPDV21 and PDV21 become OsnPDV17 and PDV17.
                dRow.Item("Z") = dgvPregledObracunaBlagajne.Rows(i).Cells("Z").Value
                dRow.Item("Datum") = dgvPregledObracunaBlagajne.Rows(i).Cells("Datum").Value
                dRow.Item("OsnPDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV95").Value
                dRow.Item("PDV0") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV95").Value
                dRow.Item("OsnPDV17") = dgvPregledObracunaBlagajne.Rows(i).Cells("OsnPDV21").Value
                dRow.Item("PDV17") = dgvPregledObracunaBlagajne.Rows(i).Cells("PDV21").Value
                dRow.Item("Iznos") = dgvPregledObracunaBlagajne.Rows(i).Cells("Iznos").Value
                DT_Pregled.Rows.Add(dRow)

            Next

        Catch ex As Exception

            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(5040, "PREGLED OBRAČUNA BLAGAJNE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Exit Sub stops the method so that a partly filled table never reaches the report.
            Exit Sub

        End Try

        Try

            ' The data source is set before the viewer is given the report, and the parameters
            ' follow. Every parameter the report declares has to receive a value before frmCR
            ' shows it.
            Dim ds As New rptPregledObracunaBlagajne_SLO
            ds.SetDataSource(DT_Pregled)
            frmCR.CrystalReportViewer1.ReportSource = ds

            ' These values come from variables such as mNazivKorisnika that are set outside this
            ' form. The labels next to them go through ml_string with a default text.
            ds.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            ds.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            ds.SetParameterValue("Tel", mTelefon)
            ds.SetParameterValue("Fax", mFax)
            ds.SetParameterValue("Ziro", mZiro)
            ds.SetParameterValue("MB", mMB)
            ds.SetParameterValue("OIB", mOIB)
            ds.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            ds.SetParameterValue("mFax", ml_string(23, "Fax:"))
            ds.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            ds.SetParameterValue("mMB", ml_string(3393, "MB:"))
            ds.SetParameterValue("mOIB", ml_string(3302, "PIB:"))

            ds.SetParameterValue("DatumOd", dtpDatumOd.Value)
            ds.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ds.SetParameterValue("MT", cboMT.Text)
            ds.SetParameterValue("Kasa", cboKasa.Text)

            ' The printed title depends on the radio button's state at print time. It can
            ' therefore differ from the mode used when the grid was loaded.
            If rbSrepkom.Checked Then
                ds.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
            Else
                ds.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))
            End If

            ' With the all-registers entry every Z is 0, so the header and detail Z fields are
            ' shrunk to zero width instead of being removed.
            If cboKasa.SelectedValue = 0 Then
                ds.Section2.ReportObjects("txtZ").Width = 0
                ds.Section3.ReportObjects("Z1").Width = 0
            End If

            ' The footer joins the application's major, minor and build version with the machine
            ' name, the Windows user and the current time in dd.MM.yyyy HH:mm:ss format.
            ds.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' frmCR is used through its shared instance, so repeated prints reuse the same viewer
            ' window.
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

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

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
    ''' Rebinds cboKasa from scratch on every MT change, so calling it again only reloads the list.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

        Try

            ' The first part adds the "all registers" entry with BrBrivovik 0 and relies on Config
            ' having exactly one row. More rows would repeat the entry, and none would drop it.
            ' Sorting by BrBrivovik keeps it first.
            cboKasa.DataSource = SmartOffice.SelectResult("Select 0 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik from Config union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
            cboKasa.DisplayMember = "NazivBrivovik"
            cboKasa.ValueMember = "BrBrivovik"
            ' Enabled is set only when the query succeeds. On failure the empty Catch leaves
            ' cboKasa with its previous list and state.
            cboKasa.Enabled = True

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Fills cboMT with active rows only, ordered by MT. It then sets the date range to the current
    ''' calendar month.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajne_BIH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim RS As DataTable = SmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)

        cboMT.DataSource = RS
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The explicit call fills cboKasa for the MT that is selected after binding. Because the
        ' handler rebuilds the list, an extra call made by the binding itself does no harm.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        ' The range runs from day 1 to the month's last day. DaysInMonth handles leap years,
        ' giving 29 in a leap February and 31 in a 31-day month.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))

    End Sub

    ''' <summary>
    ''' After each rebind the grid would otherwise show a selected first row. Clearing the selection
    ''' leaves no row highlighted.
    ''' </summary>
    Private Sub dgvPregledObracunaBlagajne_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvPregledObracunaBlagajne.DataBindingComplete
        dgvPregledObracunaBlagajne.ClearSelection()
    End Sub


End Class
