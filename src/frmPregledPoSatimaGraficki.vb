' Charts sales by hour of day for a chosen date range, cost centre and weekday, and prints the
' same figures through a Crystal report. The load handler fills the combos and adds the two
' columns to the shared table dt. The show button refills dt with 24 rows, one per hour, each
' holding either summed payment amounts or a count of receipts, then binds dt to Chart1. The print
' button passes dt to the report as it is, so it reflects the last show click, or is empty if the
' chart was never built.
Imports DevExpress.XtraEditors

Public Class frmPregledPoSatimaGraficki
    ''' <summary>
    ''' Shared by the chart and the report; its columns are added only in the Load handler, so Load
    ''' must run before the first show click.
    ''' </summary>
    Dim dt As New DataTable("dt")
    Dim dc1 As New DataColumn("Vrijeme", GetType(String))
    Dim dc2 As New DataColumn("Iznos", GetType(Decimal))

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        ' Deleting from the last index down keeps the remaining indexes valid while the previous
        ' results are cleared.
        For i As Integer = dt.Rows.Count - 1 To 0 Step -1
            dt.Rows.Remove(dt.Rows(i))
        Next

        Dim vUpit As String = ""
        Dim vDani As String = ""
        Dim dTemp As DataTable = Nothing

        Try

            ' Index 0 is the all-days item, so it adds no filter; indexes 1 to 7 run Sunday to
            ' Saturday in the combo, and that number is compared directly with datepart(dw).
            If cboDan.SelectedIndex > 0 Then
                vDani = " and datepart(dw,MprGlava.datum)= " & cboDan.SelectedIndex
            End If


            ' The busy indicator is turned off again both after binding and in the Catch block;
            ' DoEvents lets the form repaint before the 24 blocking queries run.
            Call poruka_radim(False)
            Application.DoEvents()



            ' One query per hour, bounded by the sat column; for example, i = 7 gives '07:00:00'
            ' to '07:59:59'.
            For i As Integer = 0 To 23 'po satima

                If rbPromet.Checked Then
                    ' Value 0 is the "all" row added in Load; that branch joins MT, keeps only
                    ' active cost centres and groups per cost centre.
                    If cboMT.SelectedValue = 0 Then 'SVA mjesta troška
                        vUpit = "select MPRGlava.mt, sum(Iznos) as Uk from mprglava inner join mprplacanja on mprglava.id = mprplacanja.id inner join MT on MPRGlava.MT=MT.MT where mprglava.sat between '" & i.ToString.PadLeft(2, "0") & ":00:00' and '" & i.ToString.PadLeft(2, "0") & ":59:59' and mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & vDani & "and MT.Aktivan=1 group by MPRGlava.mt"
                    Else
                        ' The end date is padded to 23:59:59, so the whole last day is included.
                        vUpit = "select mt, sum(Iznos) as Uk from mprglava inner join mprplacanja on mprglava.id = mprplacanja.id where mprglava.sat between '" & i.ToString.PadLeft(2, "0") & ":00:00' and '" & i.ToString.PadLeft(2, "0") & ":59:59' " & "and mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & vDani & "and mprglava.mt=" & cboMT.SelectedValue & " group by mt"
                    End If

                Else
                    ' The non-turnover option counts header IDs instead of summing payments, so
                    ' the payments table is not joined.
                    If cboMT.SelectedValue = 0 Then 'SVA mjesta troška
                        vUpit = "select MPRGlava.mt, count(ID) as Uk from mprglava inner join MT on MPRGlava.MT=MT.MT where mprglava.sat between '" & i.ToString.PadLeft(2, "0") & ":00:00' and '" & i.ToString.PadLeft(2, "0") & ":59:59' and mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & vDani & "and MT.Aktivan=1 group by MPRGlava.mt"
                    Else
                        vUpit = "select mt, count(ID) as Uk  from mprglava where mprglava.sat between '" & i.ToString.PadLeft(2, "0") & ":00:00' and '" & i.ToString.PadLeft(2, "0") & ":59:59' " & "and mprglava.datum between '" & Format(dtpOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & vDani & "and mprglava.mt=" & cboMT.SelectedValue & " group by mt"
                    End If

                End If

                dTemp = SelectResult(vUpit, , True)
                Dim red As DataRow = dt.NewRow()
                red.Item("Vrijeme") = i.ToString.PadLeft(2, "0") & ":00 - " & i.ToString.PadLeft(2, "0") & ":59"
                ' With no rows, Compute would give DBNull, so 0 is stored instead.
                If dTemp.Rows.Count = 0 Then
                    red.Item("Iznos") = 0
                Else
                    ' Adds the per-cost-centre rows into one hourly value; for example, 150 and 50
                    ' for 10:00 give 200.
                    red.Item("Iznos") = dTemp.Compute("Sum(Uk)", "")
                End If

                dt.Rows.Add(red)


            Next
            ' The series "Iznos" must already exist on Chart1, or Item throws and the Catch block
            ' reports it.
            Chart1.Series.Item("Iznos").XValueMember = "Vrijeme"
            Chart1.Series.Item("Iznos").YValueMembers = "Iznos"
            Chart1.Series.Item("Iznos").IsValueShownAsLabel = True
            Chart1.Series.Item("Iznos").MarkerStep = 2

            Chart1.DataSource = dt
            Chart1.DataBind()

            Call poruka_radim(True)

        Catch ex As Exception
            Call poruka_radim(True)
            XtraMessageBox.Show(ml_string(5082, "Greška pri prikazu grafikona !") & vbNewLine & ex.Message, ml_string(5083, "Grafički prikaz"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub frmPregledPoSatimaGraficki_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Popunjavanje COMBO-a! 
        cboMT.DataSource = SelectResult("Select 0 as MT, ' - SVA MJESTA TROŠKA - ' as NazivMT from MT UNION Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", , True)
        ' The UNION puts the "all" row with MT = 0 first, but it only appears if the MT table has
        ' at least one row.
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default range runs from 1 January of the current year to now.
        dtpOd.Value = DateSerial(Date.Now.Year, 1, 1)
        dtpDo.Value = Date.Now

        ' The item order matters because btnPrikazi uses the selected index as the weekday number.
        cboDan.Items.Clear()
        cboDan.Items.Add(ml_string(5084, "SVI DANI"))
        cboDan.Items.Add(ml_string(780, "Nedjelja"))
        cboDan.Items.Add(ml_string(776, "Ponedjeljak"))
        cboDan.Items.Add(ml_string(785, "Utorak"))
        cboDan.Items.Add(ml_string(784, "Srijeda"))
        cboDan.Items.Add(ml_string(783, "Četvrtak"))
        cboDan.Items.Add(ml_string(782, "Petak"))
        cboDan.Items.Add(ml_string(781, "Subota"))

        dt.Columns.Add(dc1)
        dt.Columns.Add(dc2)


    End Sub


    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Dim rpt As New rptGraf_PregledPoSatima()

        ' The report is bound to the current dt rows without rerunning the queries.
        rpt.SetDataSource(dt)
        frmCR.CrystalReportViewer1.ReportSource = rpt

        rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
        rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("mDan", ml_string(6594, "Dan u tjednu:"))
        rpt.SetParameterValue("NaslovDokumenta", ml_string(6595, "GRAFIČKI PREGLED PRODAJE PO SATIMA"))


        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rpt.SetParameterValue("Tel", mTelefon)
        rpt.SetParameterValue("Fax", mFax)
        rpt.SetParameterValue("Ziro", mZiro)
        rpt.SetParameterValue("MB", mMB)


        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
        rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
        rpt.SetParameterValue("OIB", mOIB)

        ' The report receives the combos' display text, not their values.
        rpt.SetParameterValue("MT", cboMT.Text)

        ' A footer line made of the application version, machine name, user name and the current
        ' timestamp.
        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now(), "dd.MM.yyyy HH:mm:ss"))

        rpt.SetParameterValue("DatumOd", dtpOd.Value)
        rpt.SetParameterValue("DatumDo", dtpDo.Value)
        rpt.SetParameterValue("Dan", cboDan.Text)

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub


    Public Sub New()
        InitializeComponent()
        ' The back colour is set after InitializeComponent so it overrides the designer value.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
