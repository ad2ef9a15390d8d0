''' <summary>
''' Shows, for a date range, an optional MT and one chosen Odjeli group, how the quantity and
''' discounted amount of MPRStavke lines split between that group and the other groups, each as a
''' percentage of the period's total. The Load handler fills the MT, Odjeli and view-type pickers
''' and sets the range to the current month. btnPrikazi_Click runs one of two query routines, chosen
''' by cboVrsta's index; each fills three DataTables: the target group for dgvOdjel, the other
''' groups for dgvOstalo, and the bar data that Chart1 (amount) and Chart2 (quantity) share.
''' btnIzgledGrafa_Click only changes how both charts are drawn, and btnIspis_Click reads back
''' whatever the grids and charts hold, so a print reflects the most recent display. Every amount is
''' Kolicina × MPC, reduced first by the line Popust and then by the header Popust, both taken as
''' percentages.
''' </summary>
Public Class frmPregledRealizacijeUodnosuNaUkupanPromet
    Public Sub New()
        InitializeComponent()
        ' Runs after InitializeComponent so the form is fully built before postavi_boje receives
        ' it; the colour that call returns becomes the form's background.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning a new MsgBoxLocalizer here
        ' affects DevExpress editors across the application, not only this form, each time this
        ' form is constructed.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmPregledRealizacijeUodnosuNaUkupanPromet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        ' The UNION appends a -1 entry for the all-MT choice. Its second SELECT reads FROM MT, so
        ' it yields one identical row per MT record, but UNION removes duplicates and leaves a
        ' single -1 row; if MT has no rows at all, that entry is missing too. Ordering by MT puts
        ' -1 ahead of any non-negative MT value, and the display routines test SelectedValue = -1
        ' to drop the MT filter. Only rows with Aktivan = 1 appear as real MT choices.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        Me.cboMT.DataSource = dt
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The range starts on day 1 of the current month at midnight, and the BETWEEN tests in the
        ' queries include that moment.
        Me.dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        ' DateSerial gives midnight of the month's last day. Appending " 23:59:59" turns it into a
        ' string, which is converted back to a Date on assignment. For a 31-day month the range
        ' therefore ends on day 31 at 23:59:59, and the whole last day falls inside every BETWEEN.
        Me.dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month)) & " 23:59:59"
        ' Odjeli is loaded unfiltered and ordered by ID; the selected ID is the value spliced into
        ' every Odjeli.ID condition of the display queries.
        Me.cboOdjeli.DataSource = SelectResult("Select ID, Naziv from Odjeli order by ID", Nothing, True)
        Me.cboOdjeli.DisplayMember = "Naziv"
        Me.cboOdjeli.ValueMember = "ID"
        ' With no Odjeli rows the user is asked to enter them and the picker is disabled;
        ' otherwise the first ID is preselected.
        If Me.cboOdjeli.Items.Count > 0 Then
            Me.cboOdjeli.SelectedIndex = 0
            Me.cboOdjeli.Enabled = True
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3446, "Unesite odjele!"), ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cboOdjeli.Enabled = False
        End If
        ' Index 0 is the default view, which btnPrikazi_Click maps to
        ' RealizacijaUOdnosuNaUkupniIznos.
        Me.cboVrsta.SelectedIndex = 0
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' KeyCode 13 is Enter. Sending a Tab moves focus to the next control in tab order, so
        ' Enter steps through the filters.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboOdjeli_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.GotFocus

    End Sub

    Private Sub cboOdjeli_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboOdjeli.KeyDown
        ' Enter advances focus here as it does on cboMT.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboOdjeli_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboOdjeli.LostFocus

    End Sub

    Private Sub cboOdjeli_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOdjeli.SelectedIndexChanged

    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        ' Same Enter-to-Tab step for the start date.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        ' Same Enter-to-Tab step for the end date.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Only indexes 0 and 1 do anything. Any other selection, including -1 when nothing is
        ' chosen, leaves the grids and charts as they were.
        If Me.cboVrsta.SelectedIndex = 0 Then
            RealizacijaUOdnosuNaUkupniIznos()
        ElseIf Me.cboVrsta.SelectedIndex = 1 Then
            NajcesceGrupeUzCiljanu()
        End If
    End Sub

    ''' <summary>
    ''' Compares the selected Odjeli group with the other groups that appear on the same MPRGlava
    ''' documents. Four queries feed it. Artikl is the single-row grand total used as the
    ''' denominator, and OdjelCiljana holds the target group's sums. OdjelOstali holds the other
    ''' groups' sums, limited to documents that also contain the target group. Artikl1 is the target
    ''' row followed by those same other-group rows, for the charts. Each result row is copied into
    ''' Dt, Dt1 or Dt2 with two added percentage columns.
    ''' </summary>
    Private Sub NajcesceGrupeUzCiljanu()
        ' poruka_radim is called with False before the work and with True on both the success and
        ' the error path. DoEvents lets the form repaint before the blocking queries start.
        Call poruka_radim(False, "", "")
        Application.DoEvents()

        Dim ID, ID1, ID2 As DataColumn
        Dim Naziv, Naziv1, Naziv2 As DataColumn
        Dim Kolicina, Kolicina1, Kolicina2 As DataColumn
        Dim Iznos, Iznos1, Iznos2 As DataColumn
        Dim UdioPKol, UdioPKol1, UdioPKol2 As DataColumn
        Dim UdioPKn, UdioPKn1, UdioPKn2 As DataColumn
        Dim Dt, Dt1, Dt2 As DataTable
        Dim Artikl, Artikl1 As DataTable
        Dim OdjelCiljana, OdjelOstali As DataTable
        OdjelCiljana = Nothing
        OdjelOstali = Nothing
        Artikl = Nothing
        Artikl1 = Nothing
        ' Dt receives the target group and is bound to dgvOdjel; through that grid it also becomes
        ' the main data source of the printed report.
        Dt = New DataTable
        ID = New DataColumn("ID", System.Type.GetType("System.Int64"))
        Naziv = New DataColumn("Naziv", System.Type.GetType("System.String"))
        Kolicina = New DataColumn("Kolicina", System.Type.GetType("System.Decimal"))
        Iznos = New DataColumn("Iznos", System.Type.GetType("System.Decimal"))
        UdioPKol = New DataColumn("UdioPKol", System.Type.GetType("System.Decimal"))
        UdioPKn = New DataColumn("UdioPKn", System.Type.GetType("System.Decimal"))
        Dt.Columns.Add(ID)
        Dt.Columns.Add(Naziv)
        Dt.Columns.Add(Kolicina)
        Dt.Columns.Add(Iznos)
        Dt.Columns.Add(UdioPKol)
        Dt.Columns.Add(UdioPKn)
        ' Dt1 holds the other groups for dgvOstalo, and its column names carry a 1 suffix, unlike
        ' those of Dt and Dt2. btnIspis_Click passes this table to a report subreport through
        ' dgvOstalo.DataSource, so renaming a column changes what that subreport receives.
        Dt1 = New DataTable
        ID1 = New DataColumn("ID1", System.Type.GetType("System.Int64"))
        Naziv1 = New DataColumn("Naziv1", System.Type.GetType("System.String"))
        Kolicina1 = New DataColumn("Kolicina1", System.Type.GetType("System.Decimal"))
        Iznos1 = New DataColumn("Iznos1", System.Type.GetType("System.Decimal"))
        UdioPKol1 = New DataColumn("UdioPKol1", System.Type.GetType("System.Decimal"))
        UdioPKn1 = New DataColumn("UdioPKn1", System.Type.GetType("System.Decimal"))
        Dt1.Columns.Add(ID1)
        Dt1.Columns.Add(Naziv1)
        Dt1.Columns.Add(Kolicina1)
        Dt1.Columns.Add(Iznos1)
        Dt1.Columns.Add(UdioPKol1)
        Dt1.Columns.Add(UdioPKn1)
        ' Dt2 feeds both charts, which bind to its Naziv, Iznos and Kolicina columns by name.
        Dt2 = New DataTable
        ID2 = New DataColumn("ID", System.Type.GetType("System.Int64"))
        Naziv2 = New DataColumn("Naziv", System.Type.GetType("System.String"))
        Kolicina2 = New DataColumn("Kolicina", System.Type.GetType("System.Decimal"))
        Iznos2 = New DataColumn("Iznos", System.Type.GetType("System.Decimal"))
        UdioPKol2 = New DataColumn("UdioPKol", System.Type.GetType("System.Decimal"))
        UdioPKn2 = New DataColumn("UdioPKn", System.Type.GetType("System.Decimal"))
        Dt2.Columns.Add(ID2)
        Dt2.Columns.Add(Naziv2)
        Dt2.Columns.Add(Kolicina2)
        Dt2.Columns.Add(Iznos2)
        Dt2.Columns.Add(UdioPKol2)
        Dt2.Columns.Add(UdioPKn2)
        Try
            ' -1 is the all-MT entry added by the Load query. Queries in this branch have no MT
            ' condition, while the Else branch adds MPRGlava.MT equal to the selected value to
            ' every query.
            If Me.cboMT.SelectedValue = -1 Then
                ' An aggregate with no GROUP BY returns exactly one row even when no line matches,
                ' so Artikl.Rows(0) exists for the loops below. This query joins only MPRGlava, so
                ' the total covers every line in the period, whatever its article's Odjel. Example
                ' line: Kolicina 2, MPC 10, line Popust 10 and header Popust 5 give 2 × 10 × 0.9 ×
                ' 0.95 = 17.1.
                Artikl = SelectResult("Select -1 as ID, 'OSTALO' as Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID Where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                ' Filtering on one Odjeli.ID and grouping by ID and Naziv gives at most one row
                ' per ID/Naziv pair. With no matching lines it returns no rows, and Dt stays
                ' empty.
                OdjelCiljana = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                ' The inner SELECT lists MPRStavke.ID values, which equal MPRGlava.ID through the
                ' join, for documents in the period that hold at least one line of the target
                ' group. The outer query then sums only the other groups' lines on those
                ' documents. The date condition sits only in the subquery and reaches the outer
                ' rows through the IN test.
                OdjelOstali = SelectResult(" Select Odjeli.ID, Odjeli.Naziv , SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                         " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                         " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                         " inner join Odjeli on Odjeli.ID = Artikli.Odjel where MPRStavke.ID in" & _
                         " (Select MPRStavke.ID" & _
                         " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                         " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                         " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                         " where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & _
                         " and Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " Group by MPRStavke.ID)" & _
                         " and Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv", Nothing, True)
                ' Artikl1 is the target-group row followed by the same per-group rows as
                ' OdjelOstali, so the charts get one bar per group. UNION ALL keeps every row from
                ' both halves, with no duplicate removal.
                Artikl1 = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv" & _
                                        " UNION ALL" & _
                                        " Select Odjeli.ID, Odjeli.Naziv , SUM(MPRStavke.Kolicina) as Kolicina," & _
                                        " SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                                        " FROM MPRStavke" & _
                                        " inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel where MPRStavke.ID in" & _
                                        " (Select MPRStavke.ID" & _
                                        " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                                        " where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & _
                                        " and Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " Group by MPRStavke.ID)" & _
                                        " and Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv", Nothing, True)
                Dim pp As Integer
                ' Each share is the group's figure divided by the grand total, times 100. Example:
                ' a total Kolicina of 200 and a group Kolicina of 30 give UdioPKol1 = 15; a total
                ' Iznos of 1000 and a group Iznos of 120 give UdioPKn1 = 12.
                For pp = 0 To OdjelOstali.Rows.Count - 1
                    Dim dr11 As DataRow
                    Dim Kolicina11, Iznos11 As Decimal
                    Kolicina11 = Nothing
                    Iznos11 = Nothing
                    Kolicina11 = (OdjelOstali.Rows(pp).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos11 = (OdjelOstali.Rows(pp).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr11 = Dt1.NewRow()
                    dr11.Item("ID1") = OdjelOstali.Rows(pp).Item("ID")
                    dr11.Item("Naziv1") = OdjelOstali.Rows(pp).Item("Naziv")
                    dr11.Item("Kolicina1") = OdjelOstali.Rows(pp).Item("Kolicina")
                    dr11.Item("Iznos1") = OdjelOstali.Rows(pp).Item("Iznos")
                    dr11.Item("UdioPKol1") = Kolicina11
                    dr11.Item("UdioPKn1") = Iznos11
                    Dt1.Rows.Add(dr11)
                Next
                Dim pp1 As Integer
                ' The shares read Rows(pp1) while the copied fields read Rows(0). Because the
                ' query filters to a single Odjeli.ID, these are the same row whenever it returns
                ' one row.
                For pp1 = 0 To OdjelCiljana.Rows.Count - 1
                    Dim dr22 As DataRow
                    Dim Kolicina22, Iznos22 As Decimal
                    Kolicina22 = Nothing
                    Iznos22 = Nothing
                    Kolicina22 = (OdjelCiljana.Rows(pp1).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos22 = (OdjelCiljana.Rows(pp1).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr22 = Dt.NewRow()
                    dr22.Item("ID") = OdjelCiljana.Rows(0).Item("ID")
                    dr22.Item("Naziv") = OdjelCiljana.Rows(0).Item("Naziv")
                    dr22.Item("Kolicina") = OdjelCiljana.Rows(0).Item("Kolicina")
                    dr22.Item("Iznos") = OdjelCiljana.Rows(0).Item("Iznos")
                    dr22.Item("UdioPKol") = Kolicina22
                    dr22.Item("UdioPKn") = Iznos22
                    Dt.Rows.Add(dr22)
                Next
                ' The grids are bound before Dt2 is filled. If a later step throws, the grids
                ' already show the new figures while the charts keep the previous ones.
                Me.dgvOdjel.DataSource = Dt
                Me.dgvOstalo.DataSource = Dt1

                Dim pp2 As Integer
                ' Dt2 rows get the same percentage columns as the grids, although the charts read
                ' only Naziv, Iznos and Kolicina.
                For pp2 = 0 To Artikl1.Rows.Count - 1
                    Dim dr111 As DataRow
                    Dim Kolicina111, Iznos111 As Decimal
                    Kolicina111 = Nothing
                    Iznos111 = Nothing
                    Kolicina111 = (Artikl1.Rows(pp2).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos111 = (Artikl1.Rows(pp2).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr111 = Dt2.NewRow()
                    dr111.Item("ID") = Artikl1.Rows(pp2).Item("ID")
                    dr111.Item("Naziv") = Artikl1.Rows(pp2).Item("Naziv")
                    dr111.Item("Kolicina") = Artikl1.Rows(pp2).Item("Kolicina")
                    dr111.Item("Iznos") = Artikl1.Rows(pp2).Item("Iznos")
                    dr111.Item("UdioPKol") = Kolicina111
                    dr111.Item("UdioPKn") = Iznos111
                    Dt2.Rows.Add(dr111)
                Next
            Else
                ' Same queries as the -1 branch, but each one, including the total, adds
                ' MPRGlava.MT equal to the selected MT. The percentages are then relative to that
                ' MT's total only.
                Artikl = SelectResult("Select -1 as ID, 'OSTALO' as Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID Where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue, Nothing, True)
                OdjelCiljana = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                ' The MT condition sits inside the document subquery. The outer rows inherit it
                ' through the IN test, because they come from those same documents.
                OdjelOstali = SelectResult(" Select Odjeli.ID, Odjeli.Naziv , SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                         " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                         " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                         " inner join Odjeli on Odjeli.ID = Artikli.Odjel where MPRStavke.ID in" & _
                         " (Select MPRStavke.ID" & _
                         " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                         " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                         " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                         " where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & _
                         " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " and Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " Group by MPRStavke.ID)" & _
                         " and Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv", Nothing, True)
                ' Both halves of this UNION ALL apply the MT condition: the target row directly,
                ' and the other-group rows through the subquery.
                Artikl1 = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv" & _
                                        " UNION ALL" & _
                                        " Select Odjeli.ID, Odjeli.Naziv , SUM(MPRStavke.Kolicina) as Kolicina," & _
                                        " SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                                        " FROM MPRStavke" & _
                                        " inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel where MPRStavke.ID in" & _
                                        " (Select MPRStavke.ID" & _
                                        " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                                        " where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & _
                                        " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " and Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " Group by MPRStavke.ID)" & _
                                        " and Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv", Nothing, True)
                Dim pp As Integer
                For pp = 0 To OdjelOstali.Rows.Count - 1
                    Dim dr11 As DataRow
                    Dim Kolicina11, Iznos11 As Decimal
                    Kolicina11 = Nothing
                    Iznos11 = Nothing
                    Kolicina11 = (OdjelOstali.Rows(pp).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos11 = (OdjelOstali.Rows(pp).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr11 = Dt1.NewRow()
                    dr11.Item("ID1") = OdjelOstali.Rows(pp).Item("ID")
                    dr11.Item("Naziv1") = OdjelOstali.Rows(pp).Item("Naziv")
                    dr11.Item("Kolicina1") = OdjelOstali.Rows(pp).Item("Kolicina")
                    dr11.Item("Iznos1") = OdjelOstali.Rows(pp).Item("Iznos")
                    dr11.Item("UdioPKol1") = Kolicina11
                    dr11.Item("UdioPKn1") = Iznos11
                    Dt1.Rows.Add(dr11)
                Next
                Dim pp1 As Integer
                For pp1 = 0 To OdjelCiljana.Rows.Count - 1
                    Dim dr22 As DataRow
                    Dim Kolicina22, Iznos22 As Decimal
                    Kolicina22 = Nothing
                    Iznos22 = Nothing
                    Kolicina22 = (OdjelCiljana.Rows(pp1).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos22 = (OdjelCiljana.Rows(pp1).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr22 = Dt.NewRow()
                    dr22.Item("ID") = OdjelCiljana.Rows(0).Item("ID")
                    dr22.Item("Naziv") = OdjelCiljana.Rows(0).Item("Naziv")
                    dr22.Item("Kolicina") = OdjelCiljana.Rows(0).Item("Kolicina")
                    dr22.Item("Iznos") = OdjelCiljana.Rows(0).Item("Iznos")
                    dr22.Item("UdioPKol") = Kolicina22
                    dr22.Item("UdioPKn") = Iznos22
                    Dt.Rows.Add(dr22)
                Next
                Me.dgvOdjel.DataSource = Dt
                Me.dgvOstalo.DataSource = Dt1

                Dim pp2 As Integer
                For pp2 = 0 To Artikl1.Rows.Count - 1
                    Dim dr111 As DataRow
                    Dim Kolicina111, Iznos111 As Decimal
                    Kolicina111 = Nothing
                    Iznos111 = Nothing
                    Kolicina111 = (Artikl1.Rows(pp2).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos111 = (Artikl1.Rows(pp2).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr111 = Dt2.NewRow()
                    dr111.Item("ID") = Artikl1.Rows(pp2).Item("ID")
                    dr111.Item("Naziv") = Artikl1.Rows(pp2).Item("Naziv")
                    dr111.Item("Kolicina") = Artikl1.Rows(pp2).Item("Kolicina")
                    dr111.Item("Iznos") = Artikl1.Rows(pp2).Item("Iznos")
                    dr111.Item("UdioPKol") = Kolicina111
                    dr111.Item("UdioPKn") = Iznos111
                    Dt2.Rows.Add(dr111)
                Next
            End If

            ' Both charts share Dt2 and are reset to columns on every run, which undoes any type
            ' chosen with btnIzgledGrafa_Click. XValueMember and YValueMembers name Dt2 columns,
            ' and DataBind rebuilds the points from the new table.
            Me.Chart1.DataSource = Dt2
            Me.Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
            Me.Chart1.Series("Series1").XValueMember = "Naziv"
            Me.Chart1.Series("Series1").YValueMembers = "Iznos"
            Me.Chart1.Series("Series1").IsVisibleInLegend = False
            Me.Chart1.DataBind()

            ' Chart2 plots quantities where Chart1 plots amounts, over the same groups and labels.
            Me.Chart2.DataSource = Dt2
            Me.Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
            Me.Chart2.Series("Series1").XValueMember = "Naziv"
            Me.Chart2.Series("Series1").YValueMembers = "Kolicina"
            Me.Chart2.Series("Series1").IsVisibleInLegend = False
            Me.Chart2.DataBind()

            Call poruka_radim(True, "", "")
        Catch ex As Exception
            ' Any exception from the queries or the share arithmetic ends the busy state and shows
            ' only its message. Tables already bound stay as they are.
            Call poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Same tables, flow and charts as NajcesceGrupeUzCiljanu, but OdjelOstali takes every other
    ''' group that had lines in the period, without the shared-document subquery. The chart data
    ''' also folds those groups into one row instead of one row per group.
    ''' </summary>
    Private Sub RealizacijaUOdnosuNaUkupniIznos()
        Call poruka_radim(False, "", "")
        Application.DoEvents()

        Dim ID, ID1, ID2 As DataColumn
        Dim Naziv, Naziv1, Naziv2 As DataColumn
        Dim Kolicina, Kolicina1, Kolicina2 As DataColumn
        Dim Iznos, Iznos1, Iznos2 As DataColumn
        Dim UdioPKol, UdioPKol1, UdioPKol2 As DataColumn
        Dim UdioPKn, UdioPKn1, UdioPKn2 As DataColumn
        Dim Dt, Dt1, Dt2 As DataTable
        Dim Artikl, Artikl1 As DataTable
        Dim OdjelCiljana, OdjelOstali As DataTable
        OdjelCiljana = Nothing
        OdjelOstali = Nothing
        Artikl = Nothing
        Artikl1 = Nothing
        Dt = New DataTable
        ID = New DataColumn("ID", System.Type.GetType("System.Int64"))
        Naziv = New DataColumn("Naziv", System.Type.GetType("System.String"))
        Kolicina = New DataColumn("Kolicina", System.Type.GetType("System.Decimal"))
        Iznos = New DataColumn("Iznos", System.Type.GetType("System.Decimal"))
        UdioPKol = New DataColumn("UdioPKol", System.Type.GetType("System.Decimal"))
        UdioPKn = New DataColumn("UdioPKn", System.Type.GetType("System.Decimal"))
        Dt.Columns.Add(ID)
        Dt.Columns.Add(Naziv)
        Dt.Columns.Add(Kolicina)
        Dt.Columns.Add(Iznos)
        Dt.Columns.Add(UdioPKol)
        Dt.Columns.Add(UdioPKn)
        Dt1 = New DataTable
        ID1 = New DataColumn("ID1", System.Type.GetType("System.Int64"))
        Naziv1 = New DataColumn("Naziv1", System.Type.GetType("System.String"))
        Kolicina1 = New DataColumn("Kolicina1", System.Type.GetType("System.Decimal"))
        Iznos1 = New DataColumn("Iznos1", System.Type.GetType("System.Decimal"))
        UdioPKol1 = New DataColumn("UdioPKol1", System.Type.GetType("System.Decimal"))
        UdioPKn1 = New DataColumn("UdioPKn1", System.Type.GetType("System.Decimal"))
        Dt1.Columns.Add(ID1)
        Dt1.Columns.Add(Naziv1)
        Dt1.Columns.Add(Kolicina1)
        Dt1.Columns.Add(Iznos1)
        Dt1.Columns.Add(UdioPKol1)
        Dt1.Columns.Add(UdioPKn1)
        Dt2 = New DataTable
        ID2 = New DataColumn("ID", System.Type.GetType("System.Int64"))
        Naziv2 = New DataColumn("Naziv", System.Type.GetType("System.String"))
        Kolicina2 = New DataColumn("Kolicina", System.Type.GetType("System.Decimal"))
        Iznos2 = New DataColumn("Iznos", System.Type.GetType("System.Decimal"))
        UdioPKol2 = New DataColumn("UdioPKol", System.Type.GetType("System.Decimal"))
        UdioPKn2 = New DataColumn("UdioPKn", System.Type.GetType("System.Decimal"))
        Dt2.Columns.Add(ID2)
        Dt2.Columns.Add(Naziv2)
        Dt2.Columns.Add(Kolicina2)
        Dt2.Columns.Add(Iznos2)
        Dt2.Columns.Add(UdioPKol2)
        Dt2.Columns.Add(UdioPKn2)

        Try
            If Me.cboMT.SelectedValue = -1 Then
                Artikl = SelectResult("Select -1 as ID, 'OSTALO' as Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID Where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'", Nothing, True)
                OdjelCiljana = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                ' This selects every group other than the target that has lines in the period,
                ' ordered by ID, with no test on which documents they share with the target.
                OdjelOstali = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                ' Chart data for this view has at most two bars: the target group and, where other
                ' groups sold, a row with ID -1 named 'Ostalo'. That row sums them. Its figures equal
                ' the sum of the rows in OdjelOstali, so the chart and the lower grid agree.
                Artikl1 = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv" & _
                                        " UNION ALL" & _
                                        " Select -1 as ID, 'Ostalo' as Naziv, SUM(x.Kolicina) as Kolicina, SUM(x.Iznos) as Iznos" & _
                                        " from" & _
                                        " (Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina," & _
                                        " SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                                        " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                                        " where Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " Group by Odjeli.ID, Odjeli.Naziv)x HAVING COUNT(*) > 0", Nothing, True)
                ' In the derived-table half of the query above, an aggregate over x without GROUP
                ' BY would return one row with NULL sums when x is empty. HAVING COUNT(*) > 0
                ' drops that row, so with no other groups Dt2 holds only the target row.
                Dim pp As Integer
                For pp = 0 To OdjelOstali.Rows.Count - 1
                    Dim dr11 As DataRow
                    Dim Kolicina11, Iznos11 As Decimal
                    Kolicina11 = Nothing
                    Iznos11 = Nothing
                    Kolicina11 = (OdjelOstali.Rows(pp).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos11 = (OdjelOstali.Rows(pp).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr11 = Dt1.NewRow()
                    dr11.Item("ID1") = OdjelOstali.Rows(pp).Item("ID")
                    dr11.Item("Naziv1") = OdjelOstali.Rows(pp).Item("Naziv")
                    dr11.Item("Kolicina1") = OdjelOstali.Rows(pp).Item("Kolicina")
                    dr11.Item("Iznos1") = OdjelOstali.Rows(pp).Item("Iznos")
                    dr11.Item("UdioPKol1") = Kolicina11
                    dr11.Item("UdioPKn1") = Iznos11
                    Dt1.Rows.Add(dr11)
                Next
                Dim pp1 As Integer
                For pp1 = 0 To OdjelCiljana.Rows.Count - 1
                    Dim dr22 As DataRow
                    Dim Kolicina22, Iznos22 As Decimal
                    Kolicina22 = Nothing
                    Iznos22 = Nothing
                    ' Example: a total Iznos of 1000, a target of 300 and other groups of 700 give
                    ' UdioPKn 30 for the target and 70 for the Ostalo chart row. The shares add up
                    ' to 100 only when every line in the total also matches an Artikli and an
                    ' Odjeli row, because the total skips those joins.
                    Kolicina22 = (OdjelCiljana.Rows(pp1).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos22 = (OdjelCiljana.Rows(pp1).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr22 = Dt.NewRow()
                    dr22.Item("ID") = OdjelCiljana.Rows(0).Item("ID")
                    dr22.Item("Naziv") = OdjelCiljana.Rows(0).Item("Naziv")
                    dr22.Item("Kolicina") = OdjelCiljana.Rows(0).Item("Kolicina")
                    dr22.Item("Iznos") = OdjelCiljana.Rows(0).Item("Iznos")
                    dr22.Item("UdioPKol") = Kolicina22
                    dr22.Item("UdioPKn") = Iznos22
                    Dt.Rows.Add(dr22)
                Next
                ' The grids show the unfolded per-group rows, while the charts below get the
                ' folded table.
                Me.dgvOdjel.DataSource = Dt
                Me.dgvOstalo.DataSource = Dt1

                Dim pp2 As Integer
                For pp2 = 0 To Artikl1.Rows.Count - 1
                    Dim dr111 As DataRow
                    Dim Kolicina111, Iznos111 As Decimal
                    Kolicina111 = Nothing
                    Iznos111 = Nothing
                    Kolicina111 = (Artikl1.Rows(pp2).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos111 = (Artikl1.Rows(pp2).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr111 = Dt2.NewRow()
                    dr111.Item("ID") = Artikl1.Rows(pp2).Item("ID")
                    dr111.Item("Naziv") = Artikl1.Rows(pp2).Item("Naziv")
                    dr111.Item("Kolicina") = Artikl1.Rows(pp2).Item("Kolicina")
                    dr111.Item("Iznos") = Artikl1.Rows(pp2).Item("Iznos")
                    dr111.Item("UdioPKol") = Kolicina111
                    dr111.Item("UdioPKn") = Iznos111
                    Dt2.Rows.Add(dr111)
                Next
            Else
                ' MT branch: the total and all three group queries filter on MPRGlava.MT, so every
                ' percentage is relative to the selected MT only.
                Artikl = SelectResult("Select -1 as ID, 'OSTALO' as Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID Where MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue, Nothing, True)
                OdjelCiljana = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                OdjelOstali = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv" & " Order by Odjeli.ID", Nothing, True)
                ' The MT condition appears in both halves of the UNION ALL, inside the derived
                ' table x for the Ostalo row. That row therefore sums only the selected MT's other
                ' groups.
                Artikl1 = SelectResult("Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina, SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID inner join Artikli on Artikli.ID = MPRStavke.IDArtikla inner join Odjeli on Odjeli.ID = Artikli.Odjel where Odjeli.ID = " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv" & _
                                        " UNION ALL" & _
                                        " Select -1 as ID, 'Ostalo' as Naziv, SUM(x.Kolicina) as Kolicina, SUM(x.Iznos) as Iznos" & _
                                        " from" & _
                                        " (Select Odjeli.ID, Odjeli.Naziv, SUM(MPRStavke.Kolicina) as Kolicina," & _
                                        " SUM(MPRStavke.Kolicina*MPRStavke.MPC *(1-MPRStavke.Popust/100) * (1-MPRGlava.Popust/100)) as Iznos" & _
                                        " FROM MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID" & _
                                        " inner join Artikli on Artikli.ID = MPRStavke.IDArtikla" & _
                                        " inner join Odjeli on Odjeli.ID = Artikli.Odjel" & _
                                        " where Odjeli.ID <> " & Me.cboOdjeli.SelectedValue & " and MPRGlava.Datum between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "'" & " and MPRGlava.MT = " & Me.cboMT.SelectedValue & " Group by Odjeli.ID, Odjeli.Naziv)x HAVING COUNT(*) > 0", Nothing, True)
                Dim pp As Integer
                For pp = 0 To OdjelOstali.Rows.Count - 1
                    Dim dr11 As DataRow
                    Dim Kolicina11, Iznos11 As Decimal
                    Kolicina11 = Nothing
                    Iznos11 = Nothing
                    Kolicina11 = (OdjelOstali.Rows(pp).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos11 = (OdjelOstali.Rows(pp).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr11 = Dt1.NewRow()
                    dr11.Item("ID1") = OdjelOstali.Rows(pp).Item("ID")
                    dr11.Item("Naziv1") = OdjelOstali.Rows(pp).Item("Naziv")
                    dr11.Item("Kolicina1") = OdjelOstali.Rows(pp).Item("Kolicina")
                    dr11.Item("Iznos1") = OdjelOstali.Rows(pp).Item("Iznos")
                    dr11.Item("UdioPKol1") = Kolicina11
                    dr11.Item("UdioPKn1") = Iznos11
                    Dt1.Rows.Add(dr11)
                Next
                Dim pp1 As Integer
                For pp1 = 0 To OdjelCiljana.Rows.Count - 1
                    Dim dr22 As DataRow
                    Dim Kolicina22, Iznos22 As Decimal
                    Kolicina22 = Nothing
                    Iznos22 = Nothing
                    Kolicina22 = (OdjelCiljana.Rows(pp1).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos22 = (OdjelCiljana.Rows(pp1).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr22 = Dt.NewRow()
                    dr22.Item("ID") = OdjelCiljana.Rows(0).Item("ID")
                    dr22.Item("Naziv") = OdjelCiljana.Rows(0).Item("Naziv")
                    dr22.Item("Kolicina") = OdjelCiljana.Rows(0).Item("Kolicina")
                    dr22.Item("Iznos") = OdjelCiljana.Rows(0).Item("Iznos")
                    dr22.Item("UdioPKol") = Kolicina22
                    dr22.Item("UdioPKn") = Iznos22
                    Dt.Rows.Add(dr22)
                Next
                Me.dgvOdjel.DataSource = Dt
                Me.dgvOstalo.DataSource = Dt1

                Dim pp2 As Integer
                For pp2 = 0 To Artikl1.Rows.Count - 1
                    Dim dr111 As DataRow
                    Dim Kolicina111, Iznos111 As Decimal
                    Kolicina111 = Nothing
                    Iznos111 = Nothing
                    Kolicina111 = (Artikl1.Rows(pp2).Item("Kolicina") / Artikl.Rows(0).Item("Kolicina")) * 100
                    Iznos111 = (Artikl1.Rows(pp2).Item("Iznos") / Artikl.Rows(0).Item("Iznos")) * 100
                    dr111 = Dt2.NewRow()
                    dr111.Item("ID") = Artikl1.Rows(pp2).Item("ID")
                    dr111.Item("Naziv") = Artikl1.Rows(pp2).Item("Naziv")
                    dr111.Item("Kolicina") = Artikl1.Rows(pp2).Item("Kolicina")
                    dr111.Item("Iznos") = Artikl1.Rows(pp2).Item("Iznos")
                    dr111.Item("UdioPKol") = Kolicina111
                    dr111.Item("UdioPKn") = Iznos111
                    Dt2.Rows.Add(dr111)
                Next
            End If

            ' Chart setup matches NajcesceGrupeUzCiljanu: Chart1 shows Iznos and Chart2 Kolicina
            ' for each Naziv in Dt2, and both revert to columns.
            Me.Chart1.DataSource = Dt2
            Me.Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
            Me.Chart1.Series("Series1").XValueMember = "Naziv"
            Me.Chart1.Series("Series1").YValueMembers = "Iznos"
            Me.Chart1.Series("Series1").IsVisibleInLegend = False
            Me.Chart1.DataBind()

            Me.Chart2.DataSource = Dt2
            Me.Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
            Me.Chart2.Series("Series1").XValueMember = "Naziv"
            Me.Chart2.Series("Series1").YValueMembers = "Kolicina"
            Me.Chart2.Series("Series1").IsVisibleInLegend = False
            Me.Chart2.DataBind()

            Call poruka_radim(True, "", "")
        Catch ex As Exception
            ' Ends the busy state and shows the exception text; tables bound before the failure
            ' are left in place.
            Call poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Advances both charts one step through Column, Pie, Pyramid, Doughnut, Area and back to
    ''' Column. The next type is chosen from Chart1's current type and is applied to Chart2 as well;
    ''' any other type leaves both charts unchanged. Only the drawing changes, and the bound points
    ''' stay.
    ''' </summary>
    Private Sub btnIzgledGrafa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIzgledGrafa.Click
        If Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column Then
            Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pie
            Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pie
        ElseIf Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pie Then
            Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
            Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pyramid
        ElseIf Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Pyramid Then
            Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
            Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Doughnut
        ElseIf Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Doughnut Then
            Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Area
            Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Area
        ElseIf Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Area Then
            Chart1.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
            Chart2.Series("Series1").ChartType = DataVisualization.Charting.SeriesChartType.Column
        Else

        End If
    End Sub

    ''' <summary>
    ''' Builds the printable report from what is currently on screen. dgvOdjel's table becomes the
    ''' main report data and dgvOstalo's table goes to the first subreport. Each chart is saved as a
    ''' JPEG and read back into a one-row table with a Byte[] Graf column for its own subreport.
    ''' Running it before any display passes whatever the grids and charts hold at that moment.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The busy notice sits in its own Try with an empty Catch, so a failure there doesn't stop
        ' the printing.
        Try
            Call poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            ' SaveImage writes to a fixed file name in the folder path variable, so every print
            ' reuses Graf1.Jpg, and the bytes are then read back from disk.
            Chart1.SaveImage(mSmartOfficeTalvenor & "\Graf1.Jpg", DataVisualization.Charting.ChartImageFormat.Jpeg)
            Dim dt As New DataTable
            dt.Columns.Add("Graf", System.Type.GetType("System.Byte[]"))
            Dim dr As DataRow = dt.NewRow
            Dim fs As System.IO.FileStream = Nothing
            If System.IO.File.Exists(mSmartOfficeTalvenor & "\Graf1.Jpg") = True Then
                ' FileMode.Open opens the file that SaveImage wrote just above.
                fs = New System.IO.FileStream(mSmartOfficeTalvenor & "\Graf1.Jpg", System.IO.FileMode.Open)
            End If
            Dim br1 As System.IO.BinaryReader = New System.IO.BinaryReader(fs)
            Dim imgbyte1 As Byte() = New Byte(fs.Length) {}
            ' ReadBytes with the full file length loads the whole image in one call, and that
            ' array is stored in the Graf column.
            imgbyte1 = br1.ReadBytes(System.Convert.ToInt32(fs.Length))
            dr(0) = imgbyte1
            dt.Rows.Add(dr)
            ' Reader and stream are closed before Chart2 is saved, because the byte array already
            ' holds the image.
            br1.Close()
            fs.Close()

            ' Same save-and-read steps for Chart2, into Graf2.Jpg and dt2.
            Chart2.SaveImage(mSmartOfficeTalvenor & "\Graf2.Jpg", DataVisualization.Charting.ChartImageFormat.Jpeg)
            Dim dt2 As New DataTable
            dt2.Columns.Add("Graf", System.Type.GetType("System.Byte[]"))
            Dim dr1 As DataRow = dt2.NewRow
            Dim fs1 As System.IO.FileStream = Nothing
            If System.IO.File.Exists(mSmartOfficeTalvenor & "\Graf2.Jpg") = True Then
                fs1 = New System.IO.FileStream(mSmartOfficeTalvenor & "\Graf2.Jpg", System.IO.FileMode.Open)
            End If
            Dim br11 As System.IO.BinaryReader = New System.IO.BinaryReader(fs1)
            Dim imgbyte11 As Byte() = New Byte(fs1.Length) {}
            imgbyte11 = br11.ReadBytes(System.Convert.ToInt32(fs1.Length))
            dr1(0) = imgbyte11
            dt2.Rows.Add(dr1)
            br11.Close()
            fs1.Close()

            Dim rpt As New rptPregledCiljaneGrupe
            ' Subreports are looked up by name in rptPregledCiljaneGrupe. SetDataSource hands over
            ' the grids' current tables: Dt1 goes to the list subreport and Dt to the main report.
            rpt.Subreports("subrptPregledCiljaneGrupe1").SetDataSource(Me.dgvOstalo.DataSource)
            rpt.Subreports("subrptPregledCiljaneGrupeGraf").SetDataSource(dt)
            rpt.Subreports("subrptPregledCiljaneGrupeGraf2").SetDataSource(dt2)
            rpt.SetDataSource(Me.dgvOdjel.DataSource)

            ' The report is attached to frmCR's viewer and then given its parameters: captions
            ' through ml_string, the user's company details from module variables, and the filters
            ' as currently shown on this form.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mCiljanaGrupaArtikala", ml_string(6684, "Ciljana grupa artikala"))
            rpt.SetParameterValue("mNazivGrupeArtikala", ml_string(6685, "Naziv grupe artikala"))
            rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUdioKom", ml_string(6686, "Udio % kom"))
            rpt.SetParameterValue("mUdioKn", ml_string(6687, "Udio % kn"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' MT, dates and view type are read from the controls at print time. Changing a filter
            ' after a display therefore makes the report header differ from the figures.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            rpt.SetParameterValue("VrstaPregleda", cboVrsta.Text)
            ' rptInfo joins the application version as major.minor.build, the machine name, the
            ' user name and the current time formatted dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
                                                                My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & _
                                                                ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The viewer is shown maximized, and the busy notice ends only after it appears.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True, "", "")

        Catch ex As Exception
            ' Errors while saving or reading the images, or while filling the report, end the busy
            ' notice and show the message; frmCR isn't shown in that case.
            Call poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(4986, "Pregled realizacije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboVrsta_GotFocus(sender As Object, e As EventArgs) Handles cboVrsta.GotFocus

    End Sub

    Private Sub cboVrsta_KeyDown(sender As Object, e As KeyEventArgs) Handles cboVrsta.KeyDown
        ' Enter moves focus on, as on the other pickers.
        If e.KeyCode = 13 Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboVrsta_LostFocus(sender As Object, e As EventArgs) Handles cboVrsta.LostFocus

    End Sub

    Private Sub cboVrsta_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboVrsta.SelectedIndexChanged

    End Sub
End Class
