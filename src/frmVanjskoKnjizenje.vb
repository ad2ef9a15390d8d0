' Builds a realization summary for one cost center (or all of them) over a date range, shows it on
' screen, and prints it as a Crystal report. btnPrikazi_Click runs three queries. Pregled_vk_main
' fills the total labels, Pregled_vk_pp fills the payments grid, and Pregled_vk_pdv or
' Pregled_vk_pdv_HP fills the PDV grid. Ispis and IspisHP build no data of their own: they read
' the grids' DataSource objects and parse the label texts. The results must therefore be shown
' before printing, or the report gets stale or empty values. chkRazdvoji_HP decides which PDV
' query, grid column binding and report layout are used.
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Public Class frmVanjskoKnjizenje


#Region "buttoni"

    ''' <summary>
    ''' Only closes the form; nothing on it is stored.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

#End Region


    Private Sub frmVanjskoKnjizenje_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim aMT As DataTable
        ' The SELECT 0 part yields one row per MT table row, but UNION removes duplicates, so
        ' exactly one row with MT 0 is added. If the MT table is empty, no such row appears. ORDER
        ' BY MT sorts that row by its code value together with the real codes.
        aMT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' DisplayMember and ValueMember are set after DataSource, so SelectedValue is the MT code
        ' that every Pregled_vk_* call receives, and 0 when that row is chosen.
        Me.cboMT.DataSource = aMT
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"

        ' The default period is the whole current month, from day 1 to DaysInMonth. For a 30-day
        ' month that is day 1 to day 30.
        Me.dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        Me.dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))
        ' If the box is already unchecked, setting False does not raise CheckedChanged. That is
        ' why the combined column layout below is set up here explicitly.
        Me.chkRazdvoji_HP.Checked = False
        ' This mirrors the unchecked branch of chkRazdvoji_HP_CheckedChanged: the _P columns are
        ' hidden and the _H columns are rebound to the combined fields. The two places must stay
        ' identical.
        Me.dgvPDV.Columns("OsnovicaUgo_P").Visible = False
        Me.dgvPDV.Columns("PorezUgo_P").Visible = False
        Me.dgvPDV.Columns("OsnovicaUgo_H").HeaderText = "Osnovica UGO"
        Me.dgvPDV.Columns("PorezUgo_H").HeaderText = "Porez UGO"
        Me.dgvPDV.Columns("OsnovicaUgo_H").DataPropertyName = "OsnovicaUgo"
        Me.dgvPDV.Columns("PorezUgo_H").DataPropertyName = "PorezUgo"

        ' GroupBox6 is hidden only when mDrzava is 1. Ispis uses the same test to skip the
        ' payments subreport.
        If modSmartOffice.mDrzava = 1 Then
            Me.GroupBox6.Visible = False
        Else
            Me.GroupBox6.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Loads the totals, payments and PDV data for the selected cost center and period. All three
    ''' queries get the same arguments, so the labels and both grids always describe one selection.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim aOd As Date
        Dim aDo As Date
        Dim tblPP As DataTable
        Dim tblPdv As DataTable

        ' Shows the wait form, and DoEvents lets it paint before the blocking queries start. Any
        ' error from the wait form is ignored so the queries still run.
        Try
            frmRadim.Radim("P R I Č E K A J T E ...")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        aOd = dtpDatumOd.Value
        ' Formatting the end date with 23:59:59 and converting it back to Date makes the range
        ' include the whole last day. For example, choosing a day as the end gives that day at
        ' 23:59:59 rather than its midnight.
        aDo = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

        'tablica s rezultima
        Dim tblRez As DataTable

        ' The second argument is always 0, and the third is True unless rbPPsRepkom is checked.
        tblRez = Pregled_vk_main(Me.cboMT.SelectedValue, 0, Not rbPPsRepkom.Checked, aOd, aDo)

        ' On a Nothing or empty result the labels are not touched, so they keep the values from
        ' the previous run.
        If tblRez IsNot Nothing Then
            If tblRez.Rows.Count > 0 Then

                ' Only row 0 is read. Each figure comes as a column pair, which the report
                ' captions as UGOSTITELJSTVO and TRGOVINA, and the total label is their sum
                ' computed here. The columns must hold numbers: a DBNull in an addition raises an
                ' exception. "#,##0.00" shows 1234.5 as 1,234.50 under a culture with a comma
                ' group separator.
                Me.lblUkBruttoUgo.Text = Format(tblRez.Rows(0)("UkBttoUgo"), "#,##0.00")
                Me.lblUkBruttoTrg.Text = Format(tblRez.Rows(0)("UkBttoTrg"), "#,##0.00")
                Me.lblUkBrutto.Text = Format((tblRez.Rows(0)("UkBttoUgo") + tblRez.Rows(0)("UkBttoTrg")), "#,##0.00")

                ' The BezR columns give the second block of figures. Their sum follows the same
                ' pattern as the first block.
                Me.lblBruttoUgo.Text = Format(tblRez.Rows(0)("UkBttoUgoBezR"), "#,##0.00")
                Me.lblBruttoTrg.Text = Format(tblRez.Rows(0)("UkBttoTrgBezR"), "#,##0.00")
                Me.lblBrutto.Text = Format((tblRez.Rows(0)("UkBttoUgoBezR") + tblRez.Rows(0)("UkBttoTrgBezR")), "#,##0.00")

                Me.lblBezPorezaUgo.Text = Format(tblRez.Rows(0)("UkBezPorezaUgo"), "#,##0.00")
                Me.lblBezPorezaTrg.Text = Format(tblRez.Rows(0)("UkBezPorezaTrg"), "#,##0.00")
                Me.lblBezPoreza.Text = Format((tblRez.Rows(0)("UkBezPorezaUgo") + tblRez.Rows(0)("UkBezPorezaTrg")), "#,##0.00")

                Me.lblNettoUgo.Text = Format(tblRez.Rows(0)("UkNtoUgo"), "#,##0.00")
                Me.lblNettoTrg.Text = Format(tblRez.Rows(0)("UkNtoTrg"), "#,##0.00")
                Me.lblNetto.Text = Format((tblRez.Rows(0)("UkNtoUgo") + tblRez.Rows(0)("UkNtoTrg")), "#,##0.00")

                Me.lblPopustiUgo.Text = Format(tblRez.Rows(0)("UkPopustUgo"), "#,##0.00")
                Me.lblPopustiTrg.Text = Format(tblRez.Rows(0)("UkPopustTrg"), "#,##0.00")
                Me.lblPopusti.Text = Format((tblRez.Rows(0)("UkPopustUgo") + tblRez.Rows(0)("UkPopustTrg")), "#,##0.00")

                Me.lblAmbalazaUgo.Text = Format(tblRez.Rows(0)("UkAmbalazaUgo"), "#,##0.00")
                Me.lblAmbalazaTrg.Text = Format(tblRez.Rows(0)("UkAmbalazaTrg"), "#,##0.00")
                Me.lblAmbalaza.Text = Format((tblRez.Rows(0)("UkAmbalazaUgo") + tblRez.Rows(0)("UkAmbalazaTrg")), "#,##0.00")

                Me.lblNabProdUgo.Text = Format(tblRez.Rows(0)("UkNVUgo"), "#,##0.00")
                Me.lblNabProdTrg.Text = Format(tblRez.Rows(0)("UkNVTrg"), "#,##0.00")
                Me.lblNabProd.Text = Format((tblRez.Rows(0)("UkNVUgo") + tblRez.Rows(0)("UkNVTrg")), "#,##0.00")


                ' The Pice and hrana split exists only for the Ugo side. Trg has a single UkNVTrg
                ' figure.
                Me.lblNCPice.Text = Format(tblRez.Rows(0)("UkNVUgoPice"), "#,##0.00")
                Me.lblNCHrana.Text = Format(tblRez.Rows(0)("UkNVUgohrana"), "#,##0.00")

                ' The representation value is each total minus its BezR counterpart. For example,
                ' Pice 500 less PiceBezR 420, plus hrana 300 less hranaBezR 260, gives 80 + 40 =
                ' 120.
                Me.lblNCRepUgo.Text = Format(tblRez.Rows(0)("UkNVUgoPice") - tblRez.Rows(0)("UkNVUgoPiceBezR") + tblRez.Rows(0)("UkNVUgohrana") - tblRez.Rows(0)("UkNVUgohranaBezR"), "#,##0.00")
                Me.lblNCRepTrg.Text = Format(tblRez.Rows(0)("UkNVTrg") - tblRez.Rows(0)("UkNVTrgBezR"), "#,##0.00")
                ' Repeats both differences so that lblNCRep equals lblNCRepUgo plus lblNCRepTrg.
                Me.lblNCRep.Text = Format(tblRez.Rows(0)("UkNVUgoPice") - tblRez.Rows(0)("UkNVUgoPiceBezR") + tblRez.Rows(0)("UkNVUgohrana") - tblRez.Rows(0)("UkNVUgohranaBezR") + tblRez.Rows(0)("UkNVTrg") - tblRez.Rows(0)("UkNVTrgBezR"), "#,##0.00")
                Me.lblNCPicaRep.Text = Format(tblRez.Rows(0)("UkNVUgoPice") - tblRez.Rows(0)("UkNVUgoPiceBezR"), "#,##0.00")
                Me.lblNCHranaRep.Text = Format(tblRez.Rows(0)("UkNVUgohrana") - tblRez.Rows(0)("UkNVUgohranaBezR"), "#,##0.00")
            End If

        End If


        'plaćanja
        tblPP = Pregled_vk_pp(Me.cboMT.SelectedValue, 0, Not rbPPsRepkom.Checked, aOd, aDo)
        ' The payments table is bound directly. Ispis and IspisHP later pass this same DataSource
        ' object to the report subreport.
        dgvPP.DataSource = tblPP


        'PDVovi
        If Me.chkRazdvoji_HP.Checked Then
            ' The query must match the column bindings that chkRazdvoji_HP_CheckedChanged set: the
            ' _HP query feeds the OsnovicaUgoH/PorezUgoH fields, and the other query feeds
            ' OsnovicaUgo/PorezUgo.
            tblPdv = Pregled_vk_pdv_HP(Me.cboMT.SelectedValue, 0, Not rbPPsRepkom.Checked, aOd, aDo)
            dgvPDV.DataSource = tblPdv
        Else
            tblPdv = Pregled_vk_pdv(Me.cboMT.SelectedValue, 0, Not rbPPsRepkom.Checked, aOd, aDo)
            dgvPDV.DataSource = tblPdv
        End If


        ' Only the local variables are cleared. The grids still reference the tables, and printing
        ' depends on that.
        tblPP = Nothing
        tblPdv = Nothing

    End Sub

    ''' <summary>
    ''' Prints the combined layout, rptVanjskoKnjizenje, from whatever btnPrikazi_Click or the
    ''' checkbox handler last loaded. It uses the PDV grid as the main data, the payments grid as
    ''' subreport 0, and the label texts as numeric parameters.
    ''' </summary>
    Private Sub Ispis()

        Try
            frmRadim.Radim("P R I Č E K A J T E ...")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            'definira se report
            Dim oRep As New rptVanjskoKnjizenje

            ' The subreport gets data only when mDrzava is not 1, the same case in which GroupBox6
            ' is shown.
            If Not modSmartOffice.mDrzava = 1 Then oRep.Subreports(0).SetDataSource(Me.dgvPP.DataSource)
            oRep.SetDataSource(Me.dgvPDV.DataSource)
            ' The report object is assigned to the viewer before its parameters are set. The
            ' viewer shows the same object, so the values set below still apply.
            frmCR.CrystalReportViewer1.ReportSource = oRep

            With oRep
                ' Each caption parameter pairs an ml_string number with its text. A repeated
                ' caption reuses the same number (429, 428, 1148, 1989, 634).
                .SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                .SetParameterValue("mPeriod", ml_string(417, "Period:"))
                .SetParameterValue("mUgostiteljstvo", ml_string(429, "UGOSTITELJSTVO"))
                .SetParameterValue("mTrgovina", ml_string(428, "TRGOVINA"))
                .SetParameterValue("mUkupno", ml_string(1148, "UKUPNO"))

                .SetParameterValue("mUkupanBruttoPromet", ml_string(2887, "UKUPAN BRUTTO PROMET:"))
                .SetParameterValue("mBruttoPromet", ml_string(6507, "BRUTTO PROMET (bez reprezentacije) :"))
                .SetParameterValue("mOslobodenoPDVa", ml_string(2881, "OSLOBOĐENO PDV-a:"))
                .SetParameterValue("mNettoPromet", ml_string(2889, "NETTO PROMET:"))
                .SetParameterValue("mOdabraniPopusti", ml_string(6508, "Odabreni popusti"))
                .SetParameterValue("mAmbalaza", ml_string(1030, "Ambalaža:"))
                .SetParameterValue("mNabVrPrRobe", ml_string(2886, "NABAVNA VRIJEDNOST PRODANE ROBE:"))
                .SetParameterValue("mHrana", ml_string(2884, "Hrana:"))
                .SetParameterValue("mPice", ml_string(2883, "Piće:"))
                .SetParameterValue("mReprezentacija", ml_string(6509, "REPREZENTACIJA (nabavna vrijednost) :"))
                .SetParameterValue("mHrana1", ml_string(2884, "Hrana:"))
                .SetParameterValue("mPice1", ml_string(2883, "Piće:"))
                .SetParameterValue("mPDV", ml_string(6510, "POREZ NA DODANU VRIJEDNOST ( bez reprezentacije ):"))
                .SetParameterValue("mStopaPDV", ml_string(6511, "Stopa PDV (%)"))
                .SetParameterValue("mUgostiteljstvo1", ml_string(429, "UGOSTITELJSTVO"))
                .SetParameterValue("mTrgovina1", ml_string(428, "TRGOVINA"))
                .SetParameterValue("mUkupno1", ml_string(1148, "UKUPNO"))

                .SetParameterValue("mOsnovica", ml_string(1989, "Osnovica"))
                .SetParameterValue("mPorez", ml_string(634, "Porez"))
                .SetParameterValue("mOsnovica1", ml_string(1989, "Osnovica"))
                .SetParameterValue("mPorez1", ml_string(634, "Porez"))
                .SetParameterValue("mOsnovica2", ml_string(1989, "Osnovica"))
                .SetParameterValue("mPorez2", ml_string(634, "Porez"))
                .SetParameterValue("NaslovDokumenta", ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"))

                ' The header fields come from modSmartOffice values, with the captions for them
                ' set just below.
                .SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                .SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
                .SetParameterValue("Tel", modSmartOffice.mTelefon)
                .SetParameterValue("Fax", modSmartOffice.mFax)
                .SetParameterValue("Ziro", modSmartOffice.mZiro)
                .SetParameterValue("MB", modSmartOffice.mMB)
                .SetParameterValue("OIB", modSmartOffice.mOIB)

                .SetParameterValue("mTel", ml_string(89, "Telefon:"))
                .SetParameterValue("mFax", ml_string(23, "Fax:"))
                .SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                .SetParameterValue("mMB", ml_string(3393, "MB:"))
                .SetParameterValue("mOIB", ml_string(15, "OIB:"))

                .SetParameterValue("MT", Me.cboMT.Text)

                ' The footer string is the application's Major.Minor.Build version, the machine
                ' name, the user name and the current time as dd.MM.yyyy HH:mm:ss.
                .SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
                .SetParameterValue("Od", Me.dtpDatumOd.Value)
                .SetParameterValue("Do", Me.dtpDatumDo.Value)

                ' Adding 0 makes VB convert the formatted label text back to a number, using the
                ' current culture. So "1,234.50" becomes 1234.5 only where the comma is the group
                ' separator. UkBrutto is passed as the label string itself.
                .SetParameterValue("UkBruttoUgo", 0 + Me.lblUkBruttoUgo.Text)
                .SetParameterValue("UkBruttoTrg", 0 + Me.lblUkBruttoTrg.Text)
                .SetParameterValue("UkBrutto", Me.lblUkBrutto.Text)

                .SetParameterValue("BruttoUgo", 0 + Me.lblBruttoUgo.Text)
                .SetParameterValue("BruttoTrg", 0 + Me.lblBruttoTrg.Text)
                .SetParameterValue("Brutto", 0 + Me.lblBrutto.Text)

                .SetParameterValue("NettoUgo", 0 + Me.lblNettoUgo.Text)
                .SetParameterValue("NettoTrg", 0 + Me.lblNettoTrg.Text)
                .SetParameterValue("Netto", 0 + Me.lblNetto.Text)

                .SetParameterValue("NabProdUgo", 0 + Me.lblNabProdUgo.Text)
                .SetParameterValue("NabProdTrg", 0 + Me.lblNabProdTrg.Text)
                .SetParameterValue("NabProd", 0 + Me.lblNabProd.Text)


                .SetParameterValue("NabProdHrana", 0 + Me.lblNCHrana.Text)
                .SetParameterValue("NabProdPice", 0 + Me.lblNCPice.Text)


                ' These take the representation differences computed in btnPrikazi_Click, not a
                ' separate query.
                .SetParameterValue("RepUgo", 0 + Me.lblNCRepUgo.Text)
                .SetParameterValue("RepTrg", 0 + Me.lblNCRepTrg.Text)
                .SetParameterValue("Rep", 0 + Me.lblNCRep.Text)

                .SetParameterValue("RepHrana", 0 + Me.lblNCHranaRep.Text)
                .SetParameterValue("RepPice", 0 + Me.lblNCPicaRep.Text)


                .SetParameterValue("PopustUgo", 0 + Me.lblPopustiUgo.Text)
                .SetParameterValue("PopustTrg", 0 + Me.lblPopustiTrg.Text)
                .SetParameterValue("Popust", 0 + Me.lblPopusti.Text)

                .SetParameterValue("AmbalazaUgo", 0 + Me.lblAmbalazaUgo.Text)
                .SetParameterValue("AmbalazaTrg", 0 + Me.lblAmbalazaTrg.Text)
                .SetParameterValue("Ambalaza", 0 + Me.lblAmbalaza.Text)

                ' When lblBezPoreza is hidden, the three values are sent as 0 and the four report
                ' objects get zero width, so that row does not print.
                If Me.lblBezPoreza.Visible Then
                    .SetParameterValue("BezPorezaUgo", 0 + Me.lblBezPorezaUgo.Text)
                    .SetParameterValue("BezPorezaTrg", 0 + Me.lblBezPorezaTrg.Text)
                    .SetParameterValue("BezPoreza", 0 + Me.lblBezPoreza.Text)
                Else
                    .SetParameterValue("BezPorezaUgo", 0)
                    .SetParameterValue("BezPorezaTrg", 0)
                    .SetParameterValue("BezPoreza", 0)

                    .Section2.ReportObjects("lbltxtBezPoreza").Width = 0
                    .Section2.ReportObjects("txtBezPorezaUgo").Width = 0
                    .Section2.ReportObjects("txtBezPorezaTrg").Width = 0
                    .Section2.ReportObjects("txtBezPoreza").Width = 0
                End If


                ' The tax caption follows rbPPbezRepke, while the queries were driven by
                ' rbPPsRepkom. This stays consistent only while the two buttons are mutually
                ' exclusive.
                .SetParameterValue("PP_Reprezentacija", IIf(rbPPbezRepke.Checked, ml_string(5005, " (Porez na potrošnju bez reprezentacije)"), ml_string(5006, " (Porez na potrošnju s reprezentacijom)")))


            End With


            ' The viewer is shown maximized only after every parameter is set.
            With frmCR
                .WindowState = FormWindowState.Maximized
                .Show()
            End With

            ' The wait form is closed on both success and failure. Errors while building the
            ' report are shown to the user in a message box.
            frmRadim.Close()
        Catch ex As Exception
            ' Any failure closes the wait form and shows the exception message under the report
            ' title.
            frmRadim.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the split layout, rptVanjskoKnjizenje_HP, with the same data and label values as
    ''' Ispis. The differences are that subreport 0 is always filled whatever mDrzava is, and that
    ''' the caption parameter names belong to this report.
    ''' </summary>
    Private Sub IspisHP()

        Try
            frmRadim.Radim("P R I Č E K A J T E ...")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            'definira se report
            Dim oRep As New rptVanjskoKnjizenje_HP

            ' There is no mDrzava test here, so the payments grid must have a DataSource, as it
            ' does after btnPrikazi_Click.
            oRep.Subreports(0).SetDataSource(Me.dgvPP.DataSource)
            oRep.SetDataSource(Me.dgvPDV.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = oRep

            With oRep
                .SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                .SetParameterValue("mPeriod", ml_string(417, "Period:"))
                .SetParameterValue("mUgostiteljstvo1", ml_string(429, "UGOSTITELJSTVO"))
                .SetParameterValue("mTrgovina1", ml_string(428, "TRGOVINA"))
                .SetParameterValue("mUkupno1", ml_string(1148, "UKUPNO"))

                .SetParameterValue("mUkupanBruttoPromet", ml_string(2887, "UKUPAN BRUTTO PROMET:"))
                .SetParameterValue("mBruttoPromet", ml_string(6507, "BRUTTO PROMET (bez reprezentacije) :"))
                .SetParameterValue("mOslobodenoPDVa", ml_string(2881, "OSLOBOĐENO PDV-a:"))
                .SetParameterValue("mNettoPromet", ml_string(2889, "NETTO PROMET:"))
                ' This caption uses number 6828, while Ispis uses 6508 for the same parameter.
                .SetParameterValue("mOdabraniPopusti", ml_string(6828, "Odabrani popusti"))
                .SetParameterValue("mAmbalaza", ml_string(1030, "Ambalaža:"))
                .SetParameterValue("mNabVrPrRobe", ml_string(2886, "NABAVNA VRIJEDNOST PRODANE ROBE:"))
                .SetParameterValue("mHrana1", ml_string(2884, "Hrana:"))
                .SetParameterValue("mPice1", ml_string(2883, "Piće:"))
                .SetParameterValue("mReprezentacija", ml_string(6509, "REPREZENTACIJA (nabavna vrijednost) :"))
                ' Parameter names must match those defined in rptVanjskoKnjizenje_HP exactly.
                ' Hrana2 has no m prefix, unlike mPice2.
                .SetParameterValue("Hrana2", ml_string(2884, "Hrana:"))
                .SetParameterValue("mPice2", ml_string(2883, "Piće:"))
                .SetParameterValue("mPDV", ml_string(6510, "POREZ NA DODANU VRIJEDNOST ( bez reprezentacije ):"))
                .SetParameterValue("mStopaPDV", ml_string(6511, "Stopa PDV (%)"))
                .SetParameterValue("mUgostiteljstvo2", ml_string(429, "UGOSTITELJSTVO"))
                .SetParameterValue("mTrgovina2", ml_string(428, "TRGOVINA"))
                .SetParameterValue("mUkupno2", ml_string(1148, "UKUPNO"))

                .SetParameterValue("NaslovDokumenta", ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"))

                .SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                .SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
                .SetParameterValue("Tel", modSmartOffice.mTelefon)
                .SetParameterValue("Fax", modSmartOffice.mFax)
                .SetParameterValue("Ziro", modSmartOffice.mZiro)
                .SetParameterValue("MB", modSmartOffice.mMB)
                .SetParameterValue("OIB", modSmartOffice.mOIB)

                .SetParameterValue("mTel", ml_string(89, "Telefon:"))
                .SetParameterValue("mFax", ml_string(23, "Fax:"))
                .SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                .SetParameterValue("mMB", ml_string(3393, "MB:"))
                .SetParameterValue("mOIB", ml_string(15, "OIB:"))

                .SetParameterValue("MT", Me.cboMT.Text)
                .SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
                .SetParameterValue("Od", Me.dtpDatumOd.Value)
                .SetParameterValue("Do", Me.dtpDatumDo.Value)

                .SetParameterValue("UkBruttoUgo", 0 + Me.lblUkBruttoUgo.Text)
                .SetParameterValue("UkBruttoTrg", 0 + Me.lblUkBruttoTrg.Text)
                .SetParameterValue("UkBrutto", Me.lblUkBrutto.Text)

                .SetParameterValue("BruttoUgo", 0 + Me.lblBruttoUgo.Text)
                .SetParameterValue("BruttoTrg", 0 + Me.lblBruttoTrg.Text)
                .SetParameterValue("Brutto", 0 + Me.lblBrutto.Text)

                .SetParameterValue("NettoUgo", 0 + Me.lblNettoUgo.Text)
                .SetParameterValue("NettoTrg", 0 + Me.lblNettoTrg.Text)
                .SetParameterValue("Netto", 0 + Me.lblNetto.Text)

                .SetParameterValue("NabProdUgo", 0 + Me.lblNabProdUgo.Text)
                .SetParameterValue("NabProdTrg", 0 + Me.lblNabProdTrg.Text)
                .SetParameterValue("NabProd", 0 + Me.lblNabProd.Text)


                .SetParameterValue("NabProdHrana", 0 + Me.lblNCHrana.Text)
                .SetParameterValue("NabProdPice", 0 + Me.lblNCPice.Text)


                .SetParameterValue("RepUgo", 0 + Me.lblNCRepUgo.Text)
                .SetParameterValue("RepTrg", 0 + Me.lblNCRepTrg.Text)
                .SetParameterValue("Rep", 0 + Me.lblNCRep.Text)

                .SetParameterValue("RepHrana", 0 + Me.lblNCHranaRep.Text)
                .SetParameterValue("RepPice", 0 + Me.lblNCPicaRep.Text)


                .SetParameterValue("PopustUgo", 0 + Me.lblPopustiUgo.Text)
                .SetParameterValue("PopustTrg", 0 + Me.lblPopustiTrg.Text)
                .SetParameterValue("Popust", 0 + Me.lblPopusti.Text)

                .SetParameterValue("AmbalazaUgo", 0 + Me.lblAmbalazaUgo.Text)
                .SetParameterValue("AmbalazaTrg", 0 + Me.lblAmbalazaTrg.Text)
                .SetParameterValue("Ambalaza", 0 + Me.lblAmbalaza.Text)

                ' This is the same hidden-label handling as in Ispis: zeros are passed and the
                ' four report objects get zero width.
                If Me.lblBezPoreza.Visible Then
                    .SetParameterValue("BezPorezaUgo", 0 + Me.lblBezPorezaUgo.Text)
                    .SetParameterValue("BezPorezaTrg", 0 + Me.lblBezPorezaTrg.Text)
                    .SetParameterValue("BezPoreza", 0 + Me.lblBezPoreza.Text)
                Else
                    .SetParameterValue("BezPorezaUgo", 0)
                    .SetParameterValue("BezPorezaTrg", 0)
                    .SetParameterValue("BezPoreza", 0)

                    .Section2.ReportObjects("lbltxtBezPoreza").Width = 0
                    .Section2.ReportObjects("txtBezPorezaUgo").Width = 0
                    .Section2.ReportObjects("txtBezPorezaTrg").Width = 0
                    .Section2.ReportObjects("txtBezPoreza").Width = 0

                End If


                .SetParameterValue("PP_Reprezentacija", IIf(rbPPbezRepke.Checked, ml_string(5005, " (Porez na potrošnju bez reprezentacije)"), ml_string(5006, " (Porez na potrošnju s reprezentacijom)")))

            End With


            With frmCR
                .WindowState = FormWindowState.Maximized
                .Show()
            End With

            ' The wait form is closed on both the success and the error path.
            frmRadim.Close()
        Catch ex As Exception
            frmRadim.Close()
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' The report layout is chosen by the checkbox state at print time. Because the checkbox
    ''' handler reloads the PDV grid, the grid data matches the chosen layout.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        If chkRazdvoji_HP.Checked = True Then
            IspisHP()
        Else
            Ispis()
        End If
    End Sub

    ''' <summary>
    ''' The combo is highlighted while it has focus and turns white again when it loses focus.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        cboMT.BackColor = Color.FromArgb(255, 255, 192)
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        cboMT.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Changing this option or the cost center does nothing by itself. The results refresh only
    ''' when btnPrikazi is pressed.
    ''' </summary>
    Private Sub rbPPbezRepke_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPPbezRepke.CheckedChanged
    End Sub

    Private Sub rbPPsRepkom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPPsRepkom.CheckedChanged
    End Sub

    Private Sub GroupBox5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox5.Enter

    End Sub

    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dgvPDV.DataSource = Pregled_vk_pdv_HP(Me.cboMT.SelectedValue, 0, Not Me.rbPPsRepkom.Checked, dtpDatumOd.Value, dtpDatumDo.Value)
    End Sub

    ''' <summary>
    ''' Switches the PDV grid between the split and combined layouts. It shows or hides the _P
    ''' columns, renames and rebinds the _H columns, then reloads only the PDV grid. The labels and
    ''' payments grid are left as they were.
    ''' </summary>
    Private Sub chkRazdvoji_HP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRazdvoji_HP.CheckedChanged
        Try
            If Me.chkRazdvoji_HP.Checked = True Then
                Me.dgvPDV.Columns("OsnovicaUgo_P").Visible = True
                Me.dgvPDV.Columns("PorezUgo_P").Visible = True
                Me.dgvPDV.Columns("OsnovicaUgo_H").HeaderText = "Osnovica hrana"
                Me.dgvPDV.Columns("PorezUgo_H").HeaderText = "Porez hrana"
                Me.dgvPDV.Columns("OsnovicaUgo_H").DataPropertyName = "OsnovicaUgoH"
                Me.dgvPDV.Columns("PorezUgo_H").DataPropertyName = "PorezUgoH"

                ' This reload passes dtpDatumDo.Value as picked, without the 23:59:59 extension
                ' that btnPrikazi_Click applies.
                dgvPDV.DataSource = Pregled_vk_pdv_HP(Me.cboMT.SelectedValue, 0, Not Me.rbPPsRepkom.Checked, dtpDatumOd.Value, dtpDatumDo.Value)
            Else
                Me.dgvPDV.Columns("OsnovicaUgo_P").Visible = False
                Me.dgvPDV.Columns("PorezUgo_P").Visible = False
                Me.dgvPDV.Columns("OsnovicaUgo_H").HeaderText = "Osnovica UGO"
                Me.dgvPDV.Columns("PorezUgo_H").HeaderText = "Porez UGO"
                Me.dgvPDV.Columns("OsnovicaUgo_H").DataPropertyName = "OsnovicaUgo"
                Me.dgvPDV.Columns("PorezUgo_H").DataPropertyName = "PorezUgo"
                ' Any exception from the column lookups or the query is swallowed, so on failure
                ' the grid keeps its previous data.
                dgvPDV.DataSource = Pregled_vk_pdv(Me.cboMT.SelectedValue, 0, Not Me.rbPPsRepkom.Checked, dtpDatumOd.Value, dtpDatumDo.Value)

            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
