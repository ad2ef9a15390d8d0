' Shows revenue, cost and tax totals for one cost centre (or all of them) over a date range, and
' can print them as a report. Load fills the cost-centre list and sets the range to the current
' month. izracunaj runs when the show button is clicked or the food/drink split box is toggled. It
' calls the vanjsko_knjizenje stored procedure, shows the first row of its first result set in
' labels, binds the other two result sets to grids, and keeps all three in the form fields. The
' print button builds the report from those fields, so they hold data only after izracunaj has
' succeeded once.
Imports System.Data.SqlClient

Public Class frm_vanjsko_knjizenje
    ''' <summary>
    ''' These three tables come from the last successful izracunaj call. They are Nothing until that
    ''' call succeeds, and printing reads them instead of querying again.
    ''' </summary>
    Dim _mtPodaci As DataTable = Nothing
    Dim _mtPDV As DataTable = Nothing
    Dim _mtPP As DataTable = Nothing

    ''' <summary>
    ''' The back colour comes from postavi_boje, and the DevExpress localizer is set after
    ''' InitializeComponent.
    ''' </summary>
    Public Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this affects editors across the
        ' whole application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub Label13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNCHranaRep.Click

    End Sub

    Private Sub Label9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblNCPiceRep.Click

    End Sub

    Private Sub frm_vanjsko_knjizenje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds a row with MT -1 for all cost centres, and ordering by MT puts it before
        ' any non-negative code. Whatever is selected goes straight into the @MT parameter.
        cboMT.DataSource = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT order by MT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' This sets the range to the first through the last day of the current month, using
        ' DaysInMonth. In a 30-day month the range runs from day 1 to day 30.
        dtpDatumOd.Value = DateSerial(Year(Today), Month(Today), 1)
        dtpDatumDo.Value = DateSerial(Year(Today), Month(Today), Date.DaysInMonth(Year(Today), Month(Today)))

        ' The group box is hidden only when mDrzava equals 1.
        If mDrzava = 1 Then
            GroupBox6.Visible = False
        Else
            GroupBox6.Visible = True
        End If

        ' The food column stays hidden until izracunaj shows it while the split box is checked.
        dgvPDV.Columns("hrana").Visible = False
    End Sub

    Private Sub btnPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaz.Click
        izracunaj()
    End Sub

    ''' <summary>
    ''' Toggling the split box runs the whole query again at once, because the procedure takes the
    ''' split as a parameter.
    ''' </summary>
    Private Sub chkRazdvoji_HP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRazdvoji_HP.CheckedChanged
        izracunaj()
    End Sub


    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An exception from showing the busy indicator is ignored, so printing still goes ahead.
        Try
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try
        Try

            Dim rpt As rpt_vanjsko_knjizenje = Nothing
            ' The stored tables are combined with the current tax checkbox states, the cost-centre
            ' name and the date range.
            rpt = ispis_vanjsko_knjizenje(_mtPodaci, _mtPDV, _mtPP, PDV_repka.Checked, PP_repka.Checked, cboMT.Text, dtpDatumOd.Value, dtpDatumDo.Value)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy indicator is reset before the error message, so it does not stay on behind
            ' the dialog.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Public Sub izracunaj()
        poruka_radim(False, "", "")
        dgvPDV.Columns("hrana").Visible = chkRazdvoji_HP.Checked
        ' Declaring the array with upper bound 5 gives six parameters, indices 0 to 5, one for
        ' each value below.
        Dim sqlParam(5) As SqlClient.SqlParameter
        sqlParam(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
        sqlParam(0).Value = cboMT.SelectedValue
        sqlParam(1) = New SqlClient.SqlParameter("@datum_od", SqlDbType.DateTime)
        ' Times are added so the range covers whole days, from midnight of the start day to
        ' 23:59:59 of the end day.
        sqlParam(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")
        sqlParam(2) = New SqlClient.SqlParameter("@datum_do", SqlDbType.DateTime)
        sqlParam(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")
        sqlParam(3) = New SqlClient.SqlParameter("@porezipp_na_repku", SqlDbType.Int)
        ' Each checkbox is sent as an integer flag, 1 when checked and 0 otherwise.
        sqlParam(3).Value = IIf(PP_repka.Checked = True, 1, 0)
        sqlParam(4) = New SqlClient.SqlParameter("@porezipdv_na_repku", SqlDbType.Int)
        sqlParam(4).Value = IIf(PDV_repka.Checked = True, 1, 0)
        sqlParam(5) = New SqlClient.SqlParameter("@razdvoji_hrana_pice", SqlDbType.Int)
        sqlParam(5).Value = IIf(chkRazdvoji_HP.Checked = True, 1, 0)

        Dim ds As DataSet
        ' This is a three-slot name array for the three result sets read below; its entries are
        ' left unset.
        Dim naziviTablica(2) As String
        ds = SelectDSFromSP("vanjsko_knjizenje", sqlParam, naziviTablica, Nothing)
        ' On a Nothing result, the previous tables, labels and grids stay as they were.
        If IsNothing(ds) Then
            poruka_radim(True, "", "")
            Exit Sub
        End If

        ' The result sets are taken by position, so the procedure must return at least three
        ' tables, and table 0 must have a row.
        _mtPodaci = ds.Tables(0)
        _mtPDV = ds.Tables(1)
        _mtPP = ds.Tables(2)

        ' Only row 0 of the first table is used; it carries every total shown in the labels.
        lblUkBruttoUgo.Text = Format(_mtPodaci.Rows(0)("brutto_ugo"), "#,##0.00")
        lblUkBruttoTrg.Text = Format(_mtPodaci.Rows(0)("brutto_trg"), "#,##0.00")
        lblUkBruttoVP.Text = Format(_mtPodaci.Rows(0)("brutto_vp"), "#,##0.00")
        lblukBruttoUsl.Text = Format(_mtPodaci.Rows(0)("brutto_usl"), "#,##0.00")
        ' The column values must be non-null numbers for these sums to work. For example, 100 + 50
        ' + 30 + 20 gives 200.00.
        lblUkBrutto.Text = Format(_mtPodaci.Rows(0)("brutto_ugo") + _mtPodaci.Rows(0)("brutto_trg") + _mtPodaci.Rows(0)("brutto_vp") + _mtPodaci.Rows(0)("brutto_usl"), "#,##0.00")

        ' The bez_rep columns exist for ugo, trg and usl only, so the VP cell and its total reuse
        ' brutto_vp.
        lblBruttoUgo.Text = Format(_mtPodaci.Rows(0)("brutto_ugo_bez_rep"), "#,##0.00")
        lblBruttoTrg.Text = Format(_mtPodaci.Rows(0)("brutto_trg_bez_rep"), "#,##0.00")
        lblBruttoUsl.Text = Format(_mtPodaci.Rows(0)("brutto_usl_bez_rep"), "#,##0.00")
        lblBruttoVP.Text = Format(_mtPodaci.Rows(0)("brutto_vp"), "#,##0.00")
        lblBrutto.Text = Format(_mtPodaci.Rows(0)("brutto_ugo_bez_rep") + _mtPodaci.Rows(0)("brutto_trg_bez_rep") + _mtPodaci.Rows(0)("brutto_usl_bez_rep") + _mtPodaci.Rows(0)("brutto_vp"), "#,##0.00")

        lblBezPorezaUgo.Text = Format(_mtPodaci.Rows(0)("bez_por_ugo"), "#,##0.00")
        lblBezPorezaTrg.Text = Format(_mtPodaci.Rows(0)("bez_por_trg"), "#,##0.00")
        lblBezPorezaUsl.Text = Format(_mtPodaci.Rows(0)("bez_por_usl"), "#,##0.00")
        lblBezPorezaVP.Text = Format(_mtPodaci.Rows(0)("bez_por_vp"), "#,##0.00")
        lblBezPoreza.Text = Format(_mtPodaci.Rows(0)("bez_por_ugo") + _mtPodaci.Rows(0)("bez_por_trg") + _mtPodaci.Rows(0)("bez_por_vp") + _mtPodaci.Rows(0)("bez_por_usl"), "#,##0.00")

        lblUkNettoUgo.Text = Format(_mtPodaci.Rows(0)("netto_ugo"), "#,##0.00")
        lblUkNettoTrg.Text = Format(_mtPodaci.Rows(0)("netto_trg"), "#,##0.00")
        lblUkNettoUsl.Text = Format(_mtPodaci.Rows(0)("netto_usl"), "#,##0.00")
        lblUkNettoVP.Text = Format(_mtPodaci.Rows(0)("netto_vp"), "#,##0.00")
        lblUkNetto.Text = Format(_mtPodaci.Rows(0)("netto_ugo") + _mtPodaci.Rows(0)("netto_trg") + _mtPodaci.Rows(0)("netto_vp") + _mtPodaci.Rows(0)("netto_usl"), "#,##0.00")

        lblNettoUgo.Text = Format(_mtPodaci.Rows(0)("netto_ugo_bez_rep"), "#,##0.00")
        lblNettoTrg.Text = Format(_mtPodaci.Rows(0)("netto_trg_bez_rep"), "#,##0.00")
        lblNettoUsl.Text = Format(_mtPodaci.Rows(0)("netto_usl_bez_rep"), "#,##0.00")
        ' As with brutto, the VP figure here is plain netto_vp, since there is no bez_rep variant.
        lblNettoVP.Text = Format(_mtPodaci.Rows(0)("netto_vp"), "#,##0.00")
        lblNetto.Text = Format(_mtPodaci.Rows(0)("netto_ugo_bez_rep") + _mtPodaci.Rows(0)("netto_trg_bez_rep") + _mtPodaci.Rows(0)("netto_usl_bez_rep") + _mtPodaci.Rows(0)("netto_vp"), "#,##0.00")

        lblPopustiUgo.Text = Format(_mtPodaci.Rows(0)("popust_ugo"), "#,##0.00")
        lblPopustiTrg.Text = Format(_mtPodaci.Rows(0)("popust_trg"), "#,##0.00")
        lblPopustiVP.Text = Format(_mtPodaci.Rows(0)("popust_vp"), "#,##0.00")
        lblPopustiUsl.Text = Format(_mtPodaci.Rows(0)("popust_usl"), "#,##0.00")
        lblPopusti.Text = Format(_mtPodaci.Rows(0)("popust_ugo") + _mtPodaci.Rows(0)("popust_trg") + _mtPodaci.Rows(0)("popust_vp") + _mtPodaci.Rows(0)("popust_usl"), "#,##0.00")

        lblAmbalazaUgo.Text = Format(_mtPodaci.Rows(0)("ambalaza_ugo"), "#,##0.00")
        lblAmbalazaTrg.Text = Format(_mtPodaci.Rows(0)("ambalaza_trg"), "#,##0.00")
        lblAmbalazaVP.Text = Format(_mtPodaci.Rows(0)("ambalaza_vp"), "#,##0.00")
        ' Packaging has no usl part, so its total sums three columns only.
        lblAmbalaza.Text = Format(_mtPodaci.Rows(0)("ambalaza_ugo") + _mtPodaci.Rows(0)("ambalaza_trg") + _mtPodaci.Rows(0)("ambalaza_vp"), "#,##0.00")

        lblNabProdUgo.Text = Format(_mtPodaci.Rows(0)("nc_ugo"), "#,##0.00")
        lblNabProdTrg.Text = Format(_mtPodaci.Rows(0)("nc_trg"), "#,##0.00")
        lblNabProdVP.Text = Format(_mtPodaci.Rows(0)("nc_vp"), "#,##0.00")
        lblNabProd.Text = Format(_mtPodaci.Rows(0)("nc_ugo") + _mtPodaci.Rows(0)("nc_trg") + _mtPodaci.Rows(0)("nc_vp"), "#,##0.00")

        ' The food and drink costs have only ugo and VP parts, and each total is the sum of the
        ' two.
        lblNCHranaUgo.Text = Format(_mtPodaci.Rows(0)("nc_hrana"), "#,##0.00")
        lblNCHranaVP.Text = Format(_mtPodaci.Rows(0)("nc_hrana_vp"), "#,##0.00")
        lblNCHrana.Text = Format(_mtPodaci.Rows(0)("nc_hrana") + _mtPodaci.Rows(0)("nc_hrana_vp"), "#,##0.00")

        lblNCPiceUgo.Text = Format(_mtPodaci.Rows(0)("nc_pice"), "#,##0.00")
        lblNCPiceVP.Text = Format(_mtPodaci.Rows(0)("nc_pice_vp"), "#,##0.00")
        lblNCPice.Text = Format(_mtPodaci.Rows(0)("nc_pice") + _mtPodaci.Rows(0)("nc_pice_vp"), "#,##0.00")

        ' The rep cost totals add the ugo and trg parts only.
        lblNCRepUgo.Text = Format(_mtPodaci.Rows(0)("nc_rep_ugo"), "#,##0.00")
        lblNCRepTrg.Text = Format(_mtPodaci.Rows(0)("nc_rep_trg"), "#,##0.00")
        lblNCRep.Text = Format(_mtPodaci.Rows(0)("nc_rep_ugo") + _mtPodaci.Rows(0)("nc_rep_trg"), "#,##0.00")

        ' Each rep food and drink value is written to two labels.
        lblNCHranaRepUgo.Text = Format(_mtPodaci.Rows(0)("nc_rep_hrana"), "#,##0.00")
        lblNCHranaRep.Text = Format(_mtPodaci.Rows(0)("nc_rep_hrana"), "#,##0.00")
        lblNCPicaRepUgo.Text = Format(_mtPodaci.Rows(0)("nc_rep_pice"), "#,##0.00")
        lblNCPiceRep.Text = Format(_mtPodaci.Rows(0)("nc_rep_pice"), "#,##0.00")


        ' The grids are bound directly to the stored tables, so the screen matches what printing
        ' will later use.
        dgvPDV.DataSource = _mtPDV
        dgvPP.DataSource = _mtPP

        ' The busy indicator is cleared only after every label and grid has been filled.
        poruka_radim(True, "", "")
    End Sub


    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged

    End Sub
End Class
