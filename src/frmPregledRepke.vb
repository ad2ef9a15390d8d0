' Shows how representation payments were used over a period. A summary grid lists card holders
' with their summed payment amounts. A detail grid lists the articles consumed by the selected
' holder. A printed report combines both. Every query reads the cost centre, representation type
' and date pickers; a cost-centre value of 0 and a type value of -1 each drop their filter.
' btnPrikazi_Click fills the summary, a click on a summary row fills the details, and
' btnIspis_Click walks every summary row again to build one flat table for the report.
' NapuniPrazno, SrediGrid and SrediGridStavke keep the column sets and formatting the same whether
' the grids hold results or are empty.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports SmartOffice.frmPOS
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraWaitForm
Imports DevExpress.XtraEditors.Controls


Public Class frmPregledRepke
    ''' <summary>
    ''' Applies the colour returned by postavi_boje and installs MsgBoxLocalizer as the active
    ''' DevExpress localizer. Localizer.Active is static, so the replacement holds for every
    ''' DevExpress editor in the process, not only for this form.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        'stil aplikacije
        Me.BackColor = postavi_boje(Me)

        '===========================================================================================
        '   LOKALIZACIJA
        '===========================================================================================
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    ''' <summary>
    ''' Binds both filter lists, sets the period to the current calendar month and shows empty
    ''' grids. SrediGrid and SrediGridStavke must run after NapuniPrazno, because they format
    ''' columns by name and need the empty tables bound first.
    ''' </summary>
    Private Sub frmPregledRepke_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim DOhv, DO_DOhv As DataTable

        ' Only active cost centres are listed. The bound MT code is the value every query compares
        ' with MPRGlava.MT.
        DOhv = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = DOhv
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The extra row with ID -1 stands for all representation types; every query tests for -1
        ' and then leaves out the IDPlacanja filter. Only payment types with Vrsta 2 are listed,
        ' which matches the Vrsta = 2 condition in each query.
        DO_DOhv = SelectResult("SELECT ID, Naziv from VrstePlacanja where Vrsta=2 UNION ALL SELECT -1 as ID, '*SVE VRSTE REPREZENTACIJE*' as Naziv order by Naziv", Nothing, True)
        cboVrstaRepke.DataSource = DO_DOhv
        cboVrstaRepke.DisplayMember = "Naziv"
        cboVrstaRepke.ValueMember = "ID"

        ' DateSerial with day 1 gives the first day of the current month.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' Date.DaysInMonth supplies the last day, so a 30-day month ends on day 30 and a leap-year
        ' February ends on day 29.
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

        NapuniPrazno()

        SrediGrid()
        SrediGridStavke()

    End Sub


    Private Sub cboMT_GotFocus(sender As Object, e As EventArgs) Handles cboMT.GotFocus
    End Sub
    ''' <summary>
    ''' Enter moves focus on as Tab would, so the user can step through the filters from the
    ''' keyboard; the date pickers do the same.
    ''' </summary>
    Private Sub cboMT_KeyDown(sender As Object, e As KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub cboMT_LostFocus(sender As Object, e As EventArgs) Handles cboMT.LostFocus
    End Sub
    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub


    Private Sub cboVrstaRepke_GotFocus(sender As Object, e As EventArgs) Handles cboVrstaRepke.GotFocus
    End Sub
    Private Sub cboVrstaRepke_KeyDown(sender As Object, e As KeyEventArgs) Handles cboVrstaRepke.KeyDown
    End Sub
    Private Sub cboVrstaRepke_LostFocus(sender As Object, e As EventArgs) Handles cboVrstaRepke.LostFocus
    End Sub
    ''' <summary>
    ''' Changing the type clears both grids, so figures built for the previous type are not left on
    ''' screen under the new choice.
    ''' </summary>
    Private Sub cboVrstaRepke_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboVrstaRepke.SelectedIndexChanged
        NapuniPrazno()
    End Sub

    ''' <summary>
    ''' Binds both grids to zero-row tables whose column names match the real results, so SrediGrid
    ''' and SrediGridStavke find every column they format. The columns come from literals, so the
    ''' layout does not depend on what MPRStavke holds. Any error is swallowed and the grids keep
    ''' their previous data.
    ''' </summary>
    Private Sub NapuniPrazno()
        Dim dt As DataTable
        Try
            ' Sifra is part of the layout even though SrediGrid hides it, because the click and
            ' print handlers read it by column name.
            dt = SelectResult(" select '' as 'Sifra', '' as Ime, 0 as Iznos from MPRStavke where ID=-1", Nothing, True)
            dgvRepka.DataSource = dt
            dgvRepka.ClearSelection()

            ' These column names, including Količina with its diacritic, must match the detail
            ' queries and the names used in SrediGridStavke.
            dt = SelectResult(" select '' as 'Naziv artikla', 0 as Količina,0 as NC_KOM, 0 as NC, 0 as MPC from MPRStavke where ID=-1", Nothing, True)
            dgvRepkaStavke.DataSource = dt
            dgvRepkaStavke.ClearSelection()


        Catch ex As Exception
        End Try
    End Sub

    Private Sub dtpDatumOd_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatumOd_ValueChanged(sender As Object, e As EventArgs) Handles dtpDatumOd.ValueChanged


    End Sub

    Private Sub dtpDatumDo_KeyDown(sender As Object, e As KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub dtpDatumDo_ValueChanged(sender As Object, e As EventArgs) Handles dtpDatumDo.ValueChanged

    End Sub


    ''' <summary>
    ''' Rebuilds the summary grid for the current filters. The detail grid is emptied first, so
    ''' articles from an earlier selection never sit beside new totals. One of three queries is
    ''' chosen: a cost centre of 0 means no MT filter; otherwise the type filter is added unless -1
    ''' is chosen. All three share the select list and grouping, so the grid columns stay the same.
    ''' </summary>
    Private Sub btnPrikazi_Click(sender As Object, e As EventArgs) Handles btnPrikazi.Click
        Dim dt As DataTable

        ' Uses the same empty layout as NapuniPrazno. SrediGridStavke is reapplied after the
        ' rebinding, as after every rebinding in this form, so the fresh columns get their widths
        ' and formats.
        dt = SelectResult(" select '' as 'Naziv artikla', 0 as Količina,0 as NC_KOM, 0 as NC, 0 as MPC from MPRStavke where ID=-1", Nothing, True)
        dgvRepkaStavke.DataSource = dt
        SrediGridStavke()
        dgvRepkaStavke.ClearSelection()

        Try


            If cboMT.SelectedValue = 0 Then
                ' Card holders with no RepkaKartice match are grouped under Sifra '-1' with an
                ' empty name, and the detail queries rely on that marker. In this branch, where
                ' the cost centre value is 0, no MT filter is applied. The representation type
                ' filter is applied unless all types (ID -1) are chosen.
                dt = SelectResult(" select case when ISNULL(RepkaKartice.Sifra,'')='' then '-1' else RepkaKartice.Sifra end as Sifra, case when ISNULL(RepkaKartice.Ime,'')='' then '' else RepkaKartice.Ime end as Ime, Sum(MPRPlacanja.Iznos) as Iznos " & _
                         " from MPRPlacanja left join RepkaKartice on RepkaKartice.Sifra = MPRPlacanja.Sifra inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                         " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and VrstePlacanja.Vrsta = 2" & If(cboVrstaRepke.SelectedValue <> -1, " and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue, "") & _
                         " group by RepkaKartice.Sifra, RepkaKartice.Ime", Nothing, True)
            ElseIf cboVrstaRepke.SelectedValue <> -1 Then
                ' Both a type and a cost centre are set. The period runs from 00:00:00 on the
                ' start date to 23:59:59 on the end date, so both whole days fall inside the
                ' BETWEEN; equal start and end dates cover exactly that one day.
                dt = SelectResult(" select case when ISNULL(RepkaKartice.Sifra,'')='' then '-1' else RepkaKartice.Sifra end as Sifra, case when ISNULL(RepkaKartice.Ime,'')='' then '' else RepkaKartice.Ime end as Ime, Sum(MPRPlacanja.Iznos) as Iznos " & _
                         " from MPRPlacanja left join RepkaKartice on RepkaKartice.Sifra = MPRPlacanja.Sifra inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                         " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and VrstePlacanja.Vrsta = 2 and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue & _
                         " and MPRGlava.MT = " & cboMT.SelectedValue & " group by RepkaKartice.Sifra, RepkaKartice.Ime", Nothing, True)
            Else
                ' A cost centre is set with all types chosen, so only Vrsta = 2 limits the payment
                ' types.
                dt = SelectResult(" select case when ISNULL(RepkaKartice.Sifra,'')='' then '-1' else RepkaKartice.Sifra end as Sifra, case when ISNULL(RepkaKartice.Ime,'')='' then '' else RepkaKartice.Ime end as Ime, Sum(MPRPlacanja.Iznos) as Iznos " & _
                         " from MPRPlacanja left join RepkaKartice on RepkaKartice.Sifra = MPRPlacanja.Sifra inner join MPRGlava on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                         " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and VrstePlacanja.Vrsta = 2" & _
                         " and MPRGlava.MT = " & cboMT.SelectedValue & " group by RepkaKartice.Sifra, RepkaKartice.Ime", Nothing, True)
            End If


            ' SrediGrid runs after the binding, so Sifra stays hidden and Iznos keeps two decimals
            ' on the new columns.
            dgvRepka.DataSource = dt
            SrediGrid()
            dgvRepka.ClearSelection()

            ' An empty result still leaves the empty table bound before the warning appears; the
            ' detail grid was already cleared above.
            If dt.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5184, "NEMA PODATAKA ZA PREGLED"), MLString.ml_string(5185, "REPKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Catch ex As Exception
            ' A failed query leaves the summary grid bound to its previous table, while the detail
            ' grid stays cleared.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5186, "GREŠKA PRI PRIKAZU KORIŠTENJA REPREZENTACIJE") & vbCrLf & ex.Message, MLString.ml_string(5185, "REPKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Sub btnOdustani_Click(sender As Object, e As EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub


    Private Sub dgvRepka_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvRepka.CellContentClick
    End Sub
    ''' <summary>
    ''' Loads the articles consumed by the selected summary row into the detail grid. The filters
    ''' are read from the controls at click time, not taken from the summary run, so a filter
    ''' changed in between gives details for the new value. Nothing happens when the grid is empty
    ''' or no row is selected, as after ClearSelection.
    ''' </summary>
    Private Sub dgvRepka_Click(sender As Object, e As EventArgs) Handles dgvRepka.Click
        Dim DOhv As DataTable = Nothing

        If dgvRepka.RowCount = 0 OrElse dgvRepka.SelectedRows.Count = 0 Then
            Exit Sub
        End If

        Try
            ' poruka_radim is called with False before the query and with True on both the success
            ' path and the error path, so the two calls always pair up. DoEvents processes pending
            ' window messages before the query runs on this thread.
            poruka_radim(False, "", "")
            Application.DoEvents()


            ' "-1" is the code the summary query gives to payments with no matching card row. For
            ' that row the detail query looks for payments whose card code is empty or unmatched.
            If dgvRepka.SelectedRows.Item(0).Cells("Sifra").Value <> "-1" Then
                ' Named holder with a single type: the filter uses the holder's code and
                ' IDPlacanja. The code is read from the hidden Sifra cell, and its quotes are
                ' doubled for the SQL literal, so a code O'1 is sent as 'O''1'.
                If cboVrstaRepke.SelectedValue <> -1 Then
                    ' Items are joined to the distinct payment codes and types of their receipt, so
                    ' each item row is summed once for its receipt. NC_KOM is total cost
                    ' divided by total quantity, with a divisor of 1 when the quantities sum to
                    ' zero. For example, 2 pieces at NC 1.50 and 3 at 2.00 give NC 9.00, Količina
                    ' 5 and NC_KOM 1.80. MPC applies the line discount and then the receipt
                    ' discount: 2 × 10.00 with 10% and 5% gives 20 × 0.90 × 0.95 = 17.10.
                    DOhv = SelectResult(" select MPRStavke.NazivArtikla as 'Naziv artikla', sum(MPRStavke.Kolicina) as Količina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                               " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                               " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and MPRPlacanja.Sifra = '" & Replace(Convert.ToString(dgvRepka.SelectedRows.Item(0).Cells("Sifra").Value), "'", "''") & "'" & If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                               " and VrstePlacanja.Vrsta = 2 and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue & _
                               " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)

                Else
                    ' Same as the branch above without the IDPlacanja filter, so the items are
                    ' taken from receipts of all Vrsta 2 types for the holder.
                    DOhv = SelectResult(" select MPRStavke.NazivArtikla as 'Naziv artikla', sum(MPRStavke.Kolicina) as Količina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                               " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                               " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and MPRPlacanja.Sifra = '" & Replace(Convert.ToString(dgvRepka.SelectedRows.Item(0).Cells("Sifra").Value), "'", "''") & "'" & If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                               " and VrstePlacanja.Vrsta = 2" & _
                               " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                End If
            Else
                ' Unknown-card variant filtered by type; together with the next branch it mirrors
                ' the named-holder pair above and differs only in the code condition.
                If cboVrstaRepke.SelectedValue <> -1 Then
                    DOhv = SelectResult(" select MPRStavke.NazivArtikla as 'Naziv artikla', sum(MPRStavke.Kolicina) as Količina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                           " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                           " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and (ISNULL(MPRPlacanja.Sifra,'')='' or not exists (select 1 from RepkaKartice where RepkaKartice.Sifra = MPRPlacanja.Sifra))" & _
                           " and VrstePlacanja.Vrsta = 2 and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue & _
                           If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                           " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                Else
                    DOhv = SelectResult(" select MPRStavke.NazivArtikla as 'Naziv artikla', sum(MPRStavke.Kolicina) as Količina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                           " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                           " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and (ISNULL(MPRPlacanja.Sifra,'')='' or not exists (select 1 from RepkaKartice where RepkaKartice.Sifra = MPRPlacanja.Sifra))" & _
                           " and VrstePlacanja.Vrsta = 2" & _
                           If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                           " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                End If
            End If

            ' The bound table has the columns Naziv artikla, Količina, NC_KOM, NC and MPC, which
            ' SrediGridStavke formats by name.
            dgvRepkaStavke.DataSource = DOhv
            SrediGridStavke()

            dgvRepkaStavke.ClearSelection()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Pairs the earlier False call even when the query fails, before the error box
            ' appears.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5187, "GREŠKA PRI PRIKAZU KONZUMIRANIH ARTIKALA") & vbCrLf & ex.Message, MLString.ml_string(5185, "REPKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Hides the code column, sets widths and alignment, and shows amounts with two decimals. If a
    ''' column is missing, the exception ends the method silently and the settings after it are
    ''' skipped.
    ''' </summary>
    Private Sub SrediGrid()
        Try
            dgvRepka.Columns("Sifra").Visible = False
            dgvRepka.Columns("Ime").Width = 207
            dgvRepka.Columns("Iznos").Width = 150

            dgvRepka.Columns("Ime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvRepka.Columns("Iznos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvRepka.Columns("Iznos").DefaultCellStyle.Format = "N2"

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Formats the detail grid: quantity with three decimals, cost values with five, retail value
    ''' with two, and 0 shown for null cells. Headers differ from the column names: the total-cost
    ''' column NC is headed NV, the unit-cost column NC_KOM is headed NC, and MPC is headed MPV.
    ''' Code must therefore address these columns by name, never by header.
    ''' </summary>
    Private Sub SrediGridStavke()
        Try
            dgvRepkaStavke.Columns("Naziv artikla").Width = 285
            dgvRepkaStavke.Columns("Količina").Width = 100
            dgvRepkaStavke.Columns("NC_KOM").Width = 100
            dgvRepkaStavke.Columns("NC").Width = 100
            dgvRepkaStavke.Columns("MPC").Width = 100

            dgvRepkaStavke.Columns("Naziv artikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgvRepkaStavke.Columns("Količina").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRepkaStavke.Columns("MPC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRepkaStavke.Columns("NC").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgvRepkaStavke.Columns("NC_KOM").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            dgvRepkaStavke.Columns("Količina").DefaultCellStyle.Format = "N3"
            dgvRepkaStavke.Columns("MPC").DefaultCellStyle.Format = "N2"

            dgvRepkaStavke.Columns("Količina").DefaultCellStyle.NullValue = 0
            dgvRepkaStavke.Columns("MPC").DefaultCellStyle.NullValue = 0

            dgvRepkaStavke.Columns("NC").DefaultCellStyle.Format = "N5"
            dgvRepkaStavke.Columns("NC").DefaultCellStyle.NullValue = 0

            dgvRepkaStavke.Columns("NC_KOM").DefaultCellStyle.Format = "N5"
            dgvRepkaStavke.Columns("NC_KOM").DefaultCellStyle.NullValue = 0


            dgvRepkaStavke.Columns("NC").HeaderText = "NV"
            dgvRepkaStavke.Columns("NC_KOM").HeaderText = "NC"
            dgvRepkaStavke.Columns("MPC").HeaderText = "MPV"

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Builds the report from a flat table with one row per holder and article. For each summary
    ''' row it reruns the matching detail query and copies the holder's code, name and total onto
    ''' each article row, so a holder whose query returns no articles adds no rows. These queries
    ''' alias Kolicina and NazivArtikla without the display names, because the flat table uses those
    ''' names.
    ''' </summary>
    Private Sub btnIspis_Click(sender As Object, e As EventArgs) Handles btnIspis.Click
        Dim DOhv, dt As DataTable
        Dim rw As DataRow
        Dim rpt As rptPregledRepke

        ' With an empty summary grid the method returns before poruka_radim is called, so no False
        ' call needs balancing.
        If dgvRepka.RowCount = 0 Then Exit Sub

        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try


        DOhv = Nothing
        dt = New DataTable
        ' The report is bound to these column names and types. Iznos repeats the holder's total on
        ' every one of that holder's article rows.
        dt.Columns.Add("Sifra", GetType(String))
        dt.Columns.Add("KorisnikKartice", GetType(String))
        dt.Columns.Add("Iznos", GetType(Decimal))
        dt.Columns.Add("NazivArtikla", GetType(String))
        dt.Columns.Add("Kolicina", GetType(Decimal))
        dt.Columns.Add("NC", GetType(Decimal))
        dt.Columns.Add("NC_KOM", GetType(Decimal))
        dt.Columns.Add("MPC", GetType(Decimal))
        Try
            ' Runs one database query per summary row. The test for '-1' and the type test choose
            ' among the same four detail queries used in dgvRepka_Click.
            For x As Integer = 0 To dgvRepka.RowCount - 1
                If dgvRepka.Rows(x).Cells("Sifra").Value <> "-1" Then
                    If cboVrstaRepke.SelectedValue <> -1 Then
                        DOhv = SelectResult(" select MPRStavke.NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end  NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                                       " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                       " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and MPRPlacanja.Sifra = '" & Replace(Convert.ToString(dgvRepka.Rows(x).Cells("Sifra").Value), "'", "''") & "'" & If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                                       " and VrstePlacanja.Vrsta = 2 and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue & _
                                       " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                    Else
                        DOhv = SelectResult(" select MPRStavke.NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                                       " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                       " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and MPRPlacanja.Sifra = '" & Replace(Convert.ToString(dgvRepka.Rows(x).Cells("Sifra").Value), "'", "''") & "'" & If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                                       " and VrstePlacanja.Vrsta = 2" & _
                                       " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                    End If
                    For y As Integer = 0 To DOhv.Rows.Count - 1
                        rw = dt.NewRow
                        ' Values are copied from the grid cells, so Iznos is the summary total on
                        ' screen, not a sum recomputed here.
                        rw("Sifra") = dgvRepka.Rows(x).Cells("Sifra").Value
                        rw("KorisnikKartice") = dgvRepka.Rows(x).Cells("Ime").Value
                        rw("Iznos") = dgvRepka.Rows(x).Cells("Iznos").Value
                        rw("NazivArtikla") = DOhv.Rows(y)("NazivArtikla")
                        rw("Kolicina") = DOhv.Rows(y)("Kolicina")
                        rw("NC") = DOhv.Rows(y)("NC")
                        rw("NC_KOM") = DOhv.Rows(y)("NC_KOM")
                        rw("MPC") = DOhv.Rows(y)("MPC")


                        dt.Rows.Add(rw)
                    Next
                Else
                    If cboVrstaRepke.SelectedValue <> -1 Then
                        DOhv = SelectResult(" select MPRStavke.NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                                           " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                           " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and (ISNULL(MPRPlacanja.Sifra,'')='' or not exists (select 1 from RepkaKartice where RepkaKartice.Sifra = MPRPlacanja.Sifra))" & _
                                           " and VrstePlacanja.Vrsta = 2 and MPRPlacanja.IDPlacanja=" & cboVrstaRepke.SelectedValue & _
                                           If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                                           " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                    Else
                        DOhv = SelectResult(" select MPRStavke.NazivArtikla, sum(MPRStavke.Kolicina) as Kolicina,sum(MPRStavke.Kolicina*MPRStavke.NC)/case when sum(MPRStavke.Kolicina)=0 then 1 else sum(MPRStavke.Kolicina) end NC_KOM, sum(MPRStavke.Kolicina*MPRStavke.NC) as NC, sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))*(1-(MPRGlava.Popust/100))) as MPC" & _
                                           " from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID inner join (select distinct ID, Sifra, IDPlacanja from MPRPlacanja) MPRPlacanja on MPRPlacanja.ID = MPRGlava.ID inner join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID" & _
                                           " where MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & " and (ISNULL(MPRPlacanja.Sifra,'')='' or not exists (select 1 from RepkaKartice where RepkaKartice.Sifra = MPRPlacanja.Sifra))" & _
                                           " and VrstePlacanja.Vrsta = 2" & _
                                           If(cboMT.SelectedValue = 0, "", " and MPRGlava.MT = " & cboMT.SelectedValue) & _
                                           " group by MPRStavke.NazivArtikla order by MPRStavke.NazivArtikla", Nothing, True)
                    End If

                    For y As Integer = 0 To DOhv.Rows.Count - 1
                        rw = dt.NewRow
                        rw("Sifra") = dgvRepka.Rows(x).Cells("Sifra").Value
                        ' Rows of the unknown-card group get a localized placeholder name instead
                        ' of the empty Ime cell.
                        rw("KorisnikKartice") = MLString.ml_string(5188, "NEPOZNAT KORISNIK KARTICE")
                        rw("Iznos") = dgvRepka.Rows(x).Cells("Iznos").Value
                        rw("NazivArtikla") = DOhv.Rows(y)("NazivArtikla")
                        rw("Kolicina") = DOhv.Rows(y)("Kolicina")
                        rw("NC") = DOhv.Rows(y)("NC")
                        rw("NC_KOM") = DOhv.Rows(y)("NC_KOM")
                        rw("MPC") = DOhv.Rows(y)("MPC")

                        dt.Rows.Add(rw)
                    Next
                End If
            Next


            ' The report is bound to the flat table and attached to frmCR's viewer, and every
            ' parameter is set before that form is shown.
            rpt = New rptPregledRepke
            rpt.SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' The m-prefixed parameters carry the localized captions for the report's labels.
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mVrstaRepke", MLString.ml_string(2327, "Vrsta reprezentacije:"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            rpt.SetParameterValue("mNV", MLString.ml_string(2709, "NV"))
            rpt.SetParameterValue("mMPV", MLString.ml_string(472, "MPV"))
            rpt.SetParameterValue("mSveukupno", MLString.ml_string(6538, "Sveukupno:"))

            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6688, "PREGLED PRODAJE REPREZENTACIJE"))

            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            ' Filters are passed as the user sees them: the combo texts and the raw picker dates,
            ' not the time-bounded strings used in the queries.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("VrstaRepke", cboVrstaRepke.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' Footer text built from the application's major, minor and build numbers, the machine
            ' and user names, and the current time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")


        Catch ex As Exception
            ' On any failure while building or showing the report, the True call still runs before
            ' the message.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(5185, "REPKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


End Class
