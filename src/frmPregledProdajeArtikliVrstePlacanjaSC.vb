''' <summary>
''' Lists retail sales of articles for a chosen cost centre, payment type and date range, and prints
''' them through a Crystal report. The articles are split into two grids by the article's Hrana
''' flag, 1 or 0. Load fills both combos and sets the range to the current month. Every filter
''' change, either sort radio and the Show button call PuniGridove, which rebuilds both grids with
''' SQL. Printing reuses the grids' current tables as subreport data, so it shows the last
''' successful refresh, and runs two separate tax-summary queries with the same filters.
''' </summary>
Public Class frmPregledProdajeArtikliVrstePlacanjaSC

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is shared, so this replaces the DevExpress editor localizer for the
        ' whole process, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmPregledProdajeArtikliVrstePlacanjaSC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dt As DataTable
        ' The constant row gives MT 0, which the sales queries read as no cost-centre filter
        ' through "or 0=MT". It is selected from MT, so it appears only if MT has rows, and UNION
        ' merges its repeats into one row.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Reads the default cost centre from the VB registry settings. When nothing is stored, "0"
        ' selects the all-cost-centres row.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Dim dt1 As DataTable
        ' Until both combos hold numeric values, the IsNumeric guard in PuniGridove skips the
        ' refreshes that binding can trigger here.
        dt1 = SelectResult("select ID,naziv from VrstePlacanja", Nothing, True)
        cboVrstaPlacanja.DataSource = dt1
        cboVrstaPlacanja.DisplayMember = "Naziv"
        cboVrstaPlacanja.ValueMember = "ID"
        ' Runs from the first to the last day of the current month, for example 1 to 29 in a
        ' leap-year February. Each assignment fires ValueChanged, which refreshes the grids.
        dtpDatumOd.Value = DateSerial(Year(Today), Month(Today), 1)
        dtpDatumDo.Value = DateSerial(Year(Today), Month(Today), Date.DaysInMonth(Year(Today), Month(Today)))
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim mcr As New rptPregledProdajeVrPlacSC, dtHranaPorez As DataTable, dtPicePorez As DataTable
        ' Sums tax lines for Hrana=1 articles per tax kind and ID. VrstaPoreza 0 joins PoreziPDV
        ' and 1 joins PoreziPP, so isnull takes the name from whichever table matched. The inner
        ' join on MPRPlacanja keeps only receipts that have the chosen payment type. Because the
        ' end date is formatted as 23:59:59, the whole last day is included.
        dtHranaPorez = SelectResult("select rpor.VrstaPoreza ,rpor.PorezID,max(isnull(pdv.Naziv,pp.naziv)) PorezNaziv,cast(max(rpor.Stopa) as decimal(10,2)) stopa,cast(sum(rpor.osnovica) as decimal(12,2)) osnovica,cast(sum(rpor.IznosPoreza)  as decimal(12,2)) IznosPoreza " & _
        "from MPRStavke rs  left join MPRPorezi rpor on rs.id=rpor.id and rs.BrStavke=rpor.BrStavke " & _
        "left join MPRGlava rg on rs.id=rg.id  left join artikli a on rs.IDArtikla=a.id   left join PoreziPDV pdv on rpor.PorezID=pdv.ID and rpor.VrstaPoreza=0 " & _
        "left join PoreziPP pp on rpor.PorezID=pp.ID and rpor.VrstaPoreza=1 " & _
        "inner join MPRPlacanja rp on rg.ID=rp.ID and IDPlacanja=" & CLng(cboVrstaPlacanja.SelectedValue) & "  " & _
        "where (rg.mt=" & CLng(cboMT.SelectedValue) & " or 0=" & CLng(cboMT.SelectedValue) & " ) " & _
        "and rg.Datum between  '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and a.Hrana=1 " & _
        "group by rpor.VrstaPoreza, rpor.PorezID ", Nothing, True)
        ' Same tax summary as above, but for Hrana=0 articles.
        dtPicePorez = SelectResult("select rpor.VrstaPoreza,rpor.PorezID,max(isnull(pdv.Naziv,pp.naziv)) PorezNaziv,cast(max(rpor.Stopa) as decimal(10,2)) stopa,cast(sum(rpor.osnovica) as decimal(12,2)) osnovica,cast(sum(rpor.IznosPoreza)  as decimal(12,2)) IznosPoreza " & _
        "from MPRStavke rs  left join MPRPorezi rpor on rs.id=rpor.id and rs.BrStavke=rpor.BrStavke " & _
        "left join MPRGlava rg on rs.id=rg.id  left join artikli a on rs.IDArtikla=a.id   left join PoreziPDV pdv on rpor.PorezID=pdv.ID and rpor.VrstaPoreza=0 " & _
        "left join PoreziPP pp on rpor.PorezID=pp.ID and rpor.VrstaPoreza=1 " & _
        "inner join MPRPlacanja rp on rg.ID=rp.ID and IDPlacanja=" & CLng(cboVrstaPlacanja.SelectedValue) & "  " & _
        "where (rg.mt=" & CLng(cboMT.SelectedValue) & " or 0=" & CLng(cboMT.SelectedValue) & " ) " & _
        "and rg.Datum between  '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and a.Hrana=0 " & _
        "group by rpor.VrstaPoreza, rpor.PorezID ", Nothing, True)
        ' The article subreports take the grids' tables, not fresh queries. If the last refresh
        ' failed, these sources are Nothing.
        mcr.Subreports("subrptPiceSC").SetDataSource(dgvPice.DataSource)
        mcr.Subreports("subrptPicePorezSC").SetDataSource(dtPicePorez)
        mcr.Subreports("subrptHranaSC").SetDataSource(dgvHrana.DataSource)
        mcr.Subreports("subrptHranaPorezSC").SetDataSource(dtHranaPorez)
        ' frmCR is the default form instance, so each print reuses the same viewer window.
        frmCR.CrystalReportViewer1.ReportSource = mcr
        mcr.SetParameterValue("mMT", "Mjesto troška:")
        mcr.SetParameterValue("mPeriod", "Period:")
        mcr.SetParameterValue("mVrstaPlacanja", "Vrsta plaćanja :")
        mcr.SetParameterValue("NaslovDokumenta", "PREGLED PRODAJE ARTIKALA PO VRSTI PLAĆANJA ")
        mcr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        mcr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        mcr.SetParameterValue("Tel", mTelefon)
        mcr.SetParameterValue("Fax", mFax)
        mcr.SetParameterValue("Ziro", mZiro)
        mcr.SetParameterValue("MB", mOIB)
        mcr.SetParameterValue("mTel", "Telefon:")
        mcr.SetParameterValue("mFax", "Fax:")
        mcr.SetParameterValue("mZiro", "Žiro račun:")
        mcr.SetParameterValue("mMB", "OIB:")
        ' The report prints the combos' display text, not their IDs.
        mcr.SetParameterValue("MT", cboMT.Text)
        mcr.SetParameterValue("VrstaPlacanja", cboVrstaPlacanja.Text)
        mcr.SetParameterValue("DatumOd", dtpDatumOd.Value)
        mcr.SetParameterValue("DatumDo", dtpDatumDo.Value)
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        PuniGridove()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    Private Sub PuniGridove()
        Try
            ' Both values must be numeric before CLng is applied. This skips refreshes while the
            ' combos are still binding.
            If (IsNumeric(cboMT.SelectedValue) And IsNumeric(cboVrstaPlacanja.SelectedValue)) Then
                ' The net unit price is quantity times retail price, less the line discount, less
                ' the header discount, divided back by quantity. For example, 10.00 with a 10%
                ' line and 5% header discount gives 8.55. Grouping by article and this price
                ' splits one article sold at different net prices into separate rows. A zero
                ' quantity makes the division fail; the Catch then clears both grids and shows the error.
                dgvHrana.DataSource = SelectResult("select max(a.sifra) sifra,max(a.Naziv) NazivArtikla,sum(rs.kolicina) kolicina," & _
                "cast(((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100)))/rs.Kolicina as decimal(12,2)) cijena," & _
                "cast(sum((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100))) as decimal(12,2)) iznos " & _
                "from MPRStavke rs left join MPRGlava rg on rs.id=rg.id left join artikli a on rs.IDArtikla=a.id " & _
                " inner join MPRPlacanja rp on rg.ID=rp.ID and IDPlacanja=" & CLng(cboVrstaPlacanja.SelectedValue) & " " & _
                "where (rg.mt=" & CLng(cboMT.SelectedValue) & " or 0=" & CLng(cboMT.SelectedValue) & " ) " & _
                "and rg.Datum between  '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and a.Hrana=1 " & _
                "group by rs.IDArtikla,((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100)))/rs.Kolicina " & _
                "order by " & If(rbSortPoSifri.Checked, "max(a.sifra)", "max(a.Naziv)"), Nothing, True)
                dgvPice.DataSource = SelectResult("select max(a.sifra) sifra,max(a.Naziv) NazivArtikla,sum(rs.kolicina) kolicina," & _
                "cast(((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100)))/rs.Kolicina as decimal(12,2)) cijena," & _
                "cast(sum((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100))) as decimal(12,2)) iznos " & _
                "from MPRStavke rs left join MPRGlava rg on rs.id=rg.id left join artikli a on rs.IDArtikla=a.id " & _
                " inner join MPRPlacanja rp on rg.ID=rp.ID and IDPlacanja=" & CLng(cboVrstaPlacanja.SelectedValue) & " " & _
                "where (rg.mt=" & CLng(cboMT.SelectedValue) & " or 0=" & CLng(cboMT.SelectedValue) & " ) " & _
                "and rg.Datum between  '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and a.Hrana=0 " & _
                "group by rs.IDArtikla,((rs.Kolicina*rs.mpc*(1-(rs.Popust/100)))*(1-(rg.popust/100)))/rs.Kolicina " & _
                "order by " & If(rbSortPoSifri.Checked, "max(a.sifra)", "max(a.Naziv)"), Nothing, True)
                ' A Nothing result from either query becomes an exception. The Catch then clears
                ' both grids instead of leaving one of them stale.
                If IsNothing(dgvHrana.DataSource) Or IsNothing(dgvPice.DataSource) Then Throw New Exception(ml_string(3615, "GREŠKA PRI PRIKAZU"))
            End If
        Catch ex As Exception
            ' Both grids are cleared together, so printing never mixes a new list with an old one.
            dgvHrana.DataSource = Nothing
            dgvPice.DataSource = Nothing
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        ' A different cost centre rebuilds both lists immediately, with no need to press Show.
        PuniGridove()
    End Sub

    Private Sub cboVrstaPlacanja_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVrstaPlacanja.SelectedValueChanged
        ' A different payment type also rebuilds both lists immediately.
        PuniGridove()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both radios, for the one being unchecked and the one being checked.
    ''' A single switch of sort order therefore runs the queries twice.
    ''' </summary>
    Private Sub rbSortPoSifri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSortPoSifri.CheckedChanged, rbSortPoNazivu.CheckedChanged
        PuniGridove()
    End Sub

    ''' <summary>
    ''' Shared by both date pickers. Load sets both dates, so this refresh can run twice during
    ''' startup.
    ''' </summary>
    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged, dtpDatumDo.ValueChanged
        PuniGridove()
    End Sub
End Class
