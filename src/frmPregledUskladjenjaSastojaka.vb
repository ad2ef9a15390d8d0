' Shows stock adjustments (inventories of kind 0) for a date range in a grid, optionally narrowed
' to one cost centre and/or one ingredient, and prints the grid's contents as a Crystal report.
' Load fills the two filter combos and the dates. Changing either combo or pressing the show
' button calls Prikaz, which builds one of four SQL queries and binds the result to the grid. The
' print button reuses whatever table the grid currently holds, so the report always matches the
' last query that ran.
Imports DevExpress.XtraEditors

Public Class frmPregledUskladjenjaSastojaka
    Private Sub frmPregledUskladjenjaSastojaka_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The UNION adds a row with key 0 on top of the real cost centres; Prikaz treats 0 as "no
        ' cost-centre filter". DataSource is set before DisplayMember and ValueMember, so
        ' SelectedValueChanged can fire while ValueMember is still empty and Prikaz runs against a
        ' half-bound combo.
        cboMT.DataSource = SelectResult("Select 0 as MT, ' - SVA MJESTA TROŠKA - ' as NazivMT from MT " _
                                      & "UNION " _
                                      & "Select MT,NazivMT from MT order by NazivMT", Nothing, True)

        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' Same pattern as the cost-centre combo: row 0 means all ingredients, and the list holds
        ' only articles with Vrsta=2. In Prikaz, the queries without an ingredient filter do not
        ' check Vrsta, so the grid then shows adjustments for articles of every kind.
        Dim upit As String = "Select 0 as id, ' - SVI SASTOJCI - ' as Naziv from Artikli union select id, Naziv from Artikli where Vrsta=2 order by Naziv"
        cboSastojci.DataSource = SelectResult(upit, Nothing, True)

        cboSastojci.DisplayMember = "Naziv"
        cboSastojci.ValueMember = "ID"

        ' The default period runs from 1 January of the current year to today.
        dtpDatumOd.Value = DateSerial(Year(Date.Now), 1, 1)
        dtpDatumDo.Value = Date.Now

    End Sub

    ''' <summary>
    ''' The show button does the same refresh as changing either combo, so it reruns the query with
    ''' the current dates.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Prikaz()
    End Sub

    ''' <summary>
    ''' The grid is rebuilt from scratch on each call, which happens on every combo change and
    ''' button press.
    ''' </summary>
    Sub Prikaz()
        Try
            Dim upit As String = ""
            Dim Tip As Int32 = 0

            ' Tip is a two-bit selector: 1 means one cost centre is picked and 2 means one
            ' ingredient is picked. For example, cost centre 5 with "all ingredients" gives Tip =
            ' 1, and cost centre 5 with ingredient 12 gives 1 + 2 = 3.
            If cboMT.SelectedValue <> 0 Then Tip = 1
            If cboSastojci.SelectedValue <> 0 Then Tip += 2

            Select Case Tip
                Case 0
                    ' With all cost centres shown, the cost-centre name column stays visible so
                    ' rows can be told apart.
                    Me.dgvPregledUskladjenja.Columns("NazivMT").Visible = True
                    ' The inner query joins the inventory header and item rows and keeps only
                    ' inventories of kind 0. Razlika is after minus before, and Iznos is Razlika
                    ' times NC. For example, before 10, after 7 and NC 2.5 give Razlika -3 and
                    ' Iznos -7.5. The end date is given the time 23:59:59 so that inventories
                    ' closed during that last day are included. The left joins keep rows even when
                    ' the cost centre or article is missing, with a null name.
                    upit = "select y.mt, y.nazivmt, y.godina, y.Datum, y.broj, y.idartikla, " & _
                                "Artikli.Naziv, y.kolicinaPrije, Y.KolicinaPoslije, " & _
                                "Y.Razlika, Y.Iznos " & _
                            "from " & _
                                "(select X.MT, MT.NazivMT, X.Godina, X.Datum, X.Broj, X.IDArtikla, " & _
                                    "X.KolicinaPrije, X.KolicinaPoslije, X.Razlika, X.NC, X.Iznos " & _
                                    "from " & _
                                        "(select InventuraG.MT, InventuraG.Godina, InventuraG.DatumZaklj as Datum, InventuraG.BrInventure as Broj ," & _
                                        "InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, KolicinaPoslije-KolicinaPrije as Razlika, InventuraS.NC, ((InventuraS.KolicinaPoslije-InventuraS.KolicinaPrije) * InventuraS.NC ) as Iznos " & _
                                        "from InventuraG INNER JOIN InventuraS on InventuraG.ID=InventuraS.ID " & _
                                        "where InventuraG.VrstaInventure=0 and DatumZaklj Between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                        ")x Left Join MT on X.MT=MT.MT " & _
                                ")Y left join Artikli on Y.IDArtikla=Artikli.ID order by MT,Godina,Broj,Naziv"

                Case 1
                    ' Only one cost centre is in the result, so its name column is hidden as
                    ' redundant. The report header gets the name from the combo text instead.
                    Me.dgvPregledUskladjenja.Columns("NazivMT").Visible = False
                    ' Same query as case 0 plus MT = the selected key, joined directly into the
                    ' SQL text as a number.
                    upit = "select y.mt, y.nazivmt, y.godina, y.Datum, y.broj, y.idartikla, " & _
                                "Artikli.Naziv, y.kolicinaPrije, Y.KolicinaPoslije, " & _
                                "Y.Razlika, Y.Iznos " & _
                            "from " & _
                                "(select X.MT, MT.NazivMT, X.Godina, X.Datum, X.Broj, X.IDArtikla, " & _
                                    "X.KolicinaPrije, X.KolicinaPoslije, X.Razlika, X.NC, X.Iznos " & _
                                    "from " & _
                                        "(select InventuraG.MT, InventuraG.Godina, InventuraG.DatumZaklj as Datum, InventuraG.BrInventure as Broj ," & _
                                        "InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, KolicinaPoslije-KolicinaPrije as Razlika, InventuraS.NC, ((InventuraS.KolicinaPoslije-InventuraS.KolicinaPrije) * InventuraS.NC ) as Iznos " & _
                                        "from InventuraG INNER JOIN InventuraS on InventuraG.ID=InventuraS.ID " & _
                                        "where InventuraG.VrstaInventure=0 and MT=" & Me.cboMT.SelectedValue & " and DatumZaklj Between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                        ")x " & _
                                    "Left Join MT on X.MT=MT.MT " & _
                                ")Y " & _
                            "left join Artikli on Y.IDArtikla=Artikli.ID " & _
                            "order by MT,Godina,Broj,Naziv"

                Case 2
                    ' Same query as case 0, narrowed by IDArtikla to the selected ingredient,
                    ' across all cost centres.
                    Me.dgvPregledUskladjenja.Columns("NazivMT").Visible = True
                    upit = "select y.mt, y.nazivmt, y.godina, y.Datum, y.broj, y.idartikla, " & _
                                "Artikli.Naziv, y.kolicinaPrije, Y.KolicinaPoslije, " & _
                                "Y.Razlika, Y.Iznos " & _
                            "from " & _
                                "(select X.MT, MT.NazivMT, X.Godina, X.Datum, X.Broj, X.IDArtikla, " & _
                                    "X.KolicinaPrije, X.KolicinaPoslije, X.Razlika, X.NC, X.Iznos " & _
                                    "from " & _
                                        "(select InventuraG.MT, InventuraG.Godina, InventuraG.DatumZaklj as Datum, InventuraG.BrInventure as Broj ," & _
                                        "InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, KolicinaPoslije-KolicinaPrije as Razlika, InventuraS.NC, ((InventuraS.KolicinaPoslije-InventuraS.KolicinaPrije) * InventuraS.NC ) as Iznos " & _
                                        "from InventuraG INNER JOIN InventuraS on InventuraG.ID=InventuraS.ID " & _
                                        "where InventuraG.VrstaInventure=0 and DatumZaklj Between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                        "and InventuraS.IDArtikla=" & Me.cboSastojci.SelectedValue & _
                                        ")x " & _
                                    "Left Join MT on X.MT=MT.MT " & _
                                ")Y " & _
                            "left join Artikli on Y.IDArtikla=Artikli.ID " & _
                            "order by MT,Godina,Broj,Naziv"

                Case 3
                    ' Both filters apply here: one cost centre and one ingredient, so the name
                    ' column is hidden as in case 1.
                    Me.dgvPregledUskladjenja.Columns("NazivMT").Visible = False
                    upit = "select y.mt, y.nazivmt, y.godina, y.Datum, y.broj, y.idartikla, " & _
                                "Artikli.Naziv, y.kolicinaPrije, Y.KolicinaPoslije, " & _
                                "Y.Razlika, Y.Iznos " & _
                            "from " & _
                                "(select X.MT, MT.NazivMT, X.Godina, X.Datum, X.Broj, X.IDArtikla, " & _
                                    "X.KolicinaPrije, X.KolicinaPoslije, X.Razlika, X.NC, X.Iznos " & _
                                    "from " & _
                                        "(select InventuraG.MT, InventuraG.Godina, InventuraG.DatumZaklj as Datum, InventuraG.BrInventure as Broj ," & _
                                        "InventuraS.IDArtikla, InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, KolicinaPoslije-KolicinaPrije as Razlika, InventuraS.NC, ((InventuraS.KolicinaPoslije-InventuraS.KolicinaPrije) * InventuraS.NC ) as Iznos " & _
                                        "from InventuraG INNER JOIN InventuraS on InventuraG.ID=InventuraS.ID " & _
                                        "where InventuraG.VrstaInventure=0 and MT=" & Me.cboMT.SelectedValue & " and DatumZaklj Between '" & Format(Me.dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(Me.dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                        "and InventuraS.IDArtikla=" & Me.cboSastojci.SelectedValue & _
                                        ")x " & _
                                    "Left Join MT on X.MT=MT.MT " & _
                                ")Y " & _
                            "left join Artikli on Y.IDArtikla=Artikli.ID " & _
                            "order by MT,Godina,Broj,Naziv"
            End Select

            ' Writes the final SQL to the debug output so the generated statement can be
            ' inspected.
            Debug.Print(upit)


            ' A null result is reported only once ValueMember has been set, so refreshes fired
            ' during Load stay silent.
            dgvPregledUskladjenja.DataSource = SelectResult(upit, Nothing, True)
            ' SelectResult returns Nothing when the query fails.
            If dgvPregledUskladjenja.DataSource Is Nothing And cboSastojci.ValueMember <> "" Then XtraMessageBox.Show(MLString.ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !"))

        Catch ex As Exception
            ' Errors raised while the combos are still being bound in Load are expected and skipped.
            If cboSastojci.ValueMember <> "" Then XtraMessageBox.Show(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Closes the form; the grid's data is not kept anywhere else.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called with False before printing and with True in the error handler below. Any error from
    ''' it is swallowed so that printing goes ahead, and DoEvents lets the form repaint first.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            ' The report is fed the grid's own DataSource rather than a new query. If nothing has
            ' been displayed yet, the report gets whatever the grid holds, possibly nothing.
            Dim rpt As New rptPregledUskladjenjaSastojaka
            rpt.SetDataSource(Me.dgvPregledUskladjenja.DataSource)

            ' The shared viewer form is given the report before the parameters are set. It is only
            ' shown at the end, once every parameter has a value.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Each m-prefixed parameter is a caption fetched by ml_string, with the text shown
            ' here as the fallback. Every parameter the report defines needs a value before it is
            ' displayed.
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mSastojak", MLString.ml_string(1334, "Sastojak:"))

            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))

            rpt.SetParameterValue("mGodina", MLString.ml_string(705, "Godina"))
            rpt.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))

            rpt.SetParameterValue("mNaziv", MLString.ml_string(61, "Naziv"))
            rpt.SetParameterValue("mPrije", MLString.ml_string(2410, "Prije"))
            rpt.SetParameterValue("mPoslije", MLString.ml_string(2411, "Poslije"))
            rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            rpt.SetParameterValue("mRazlika", MLString.ml_string(1512, "Razlika"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))

            rpt.SetParameterValue("mUkupno", MLString.ml_string(6716, "UKUPNO - "))
            rpt.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6717, "PREGLED USKLAĐENJA SASTOJAKA"))


            ' The company header comes from values held outside this form. The MB parameter
            ' receives mOIB, matching the "OIB:" caption set below.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            ' The filter captions print the combo text, so the "all" rows appear literally when no
            ' filter is chosen.
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("Sastojak", Me.cboSastojci.Text)
            ' The footer combines the application version as major.minor.build with the machine
            ' name, the Windows user and a timestamp.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The raw picker values go to the report. The time part of DatumDo is whatever the
            ' picker holds, not the 23:59:59 used in the query.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)


            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' Reverses the call made with False at the start before the error is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' This also fires while Load binds the combo, which is why Prikaz checks ValueMember before
    ''' showing errors.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Prikaz()
    End Sub

    Private Sub cboSastojci_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSastojci.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Any change of ingredient reruns the query immediately with the current dates.
    ''' </summary>
    Private Sub cboSastojci_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSastojci.SelectedValueChanged
        Prikaz()
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' InitializeComponent must run first so that the form and its controls exist before the
        ' colour is applied.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this swaps the localizer for every
        ' DevExpress control in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer

    End Sub

End Class
