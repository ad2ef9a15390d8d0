' Builds three Crystal Reports from one shared filter set: financial indices, item sales with
' sales shares, and purchasing and sales by location. On Load, cboMT is filled, cboKasa is
' refilled for the chosen cboMT value, and the date pickers are set to the current month. Each
' report button packs the same six SQL parameters from the filters and runs its own stored
' procedure through SelectFromSP. It then binds the returned table to a report, sets the header,
' label and filter-text parameters, and shows the report in the shared frmCR viewer. Each button
' calls poruka_radim with False before the work and with True after it.
Imports System.Data.SqlClient
Public Class frm_financijski_index_na_proslu_godinu

    ''' <summary>
    ''' Financial indices report. The stored procedure call sits outside the Try, so only failures
    ''' from building and showing the report reach the message box.
    ''' </summary>
    Private Sub btn_indexi_poslovanja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_indexi_poslovanja.Click
        modSmartOffice.poruka_radim(False, "", "")

        ' Dim sqlpar(5) gives six slots, 0 to 5, one for each parameter below; the order matches
        ' the other two buttons.
        Dim sqlpar(5) As SqlParameter


        sqlpar(0) = New SqlParameter("@mt", SqlDbType.Int)
        ' SelectedValue comes from the MT column bound in Load, so -1 here is the added "all" row.
        sqlpar(0).Value = Me.cboMT.SelectedValue

        sqlpar(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        ' The picked time of day is dropped, so the range starts at midnight; for example, a
        ' picker showing 14:20 still sends 00:00:00 of that day.
        sqlpar(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

        sqlpar(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        ' The end bound is pushed to 23:59:59 so that records made during the last selected day
        ' fall inside the range.
        sqlpar(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

        sqlpar(3) = New SqlParameter("@kasa", SqlDbType.Int)
        ' cboKasa is bound to BrBrivovik, so -1 means its added " SVE BRIVOVIK" row.
        sqlpar(3).Value = Me.cboKasa.SelectedValue

        sqlpar(4) = New SqlParameter("@sank", SqlDbType.Int)
        ' @sank is never taken from the form; every button sends -1.
        sqlpar(4).Value = -1

        sqlpar(5) = New SqlParameter("@bez_repke", SqlDbType.Int)
        ' IIf turns the radio state into 1 when rbBezRepke is checked and 0 otherwise.
        sqlpar(5).Value = IIf(Me.rbBezRepke.Checked = True, 1, 0)

        Dim dtSP As DataTable = SelectFromSP("financijski_indexi", sqlpar, Nothing)


        Try
            Dim rpt As New rpt_financijski_indexi
            rpt.SetDataSource(dtSP)
            ' frmCR is one shared viewer, so whichever button ran last decides which report it
            ' shows.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' ml_string takes a number and a default text; the default is what the label shows
            ' when no other text is returned for that number.
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))

            ' Company details come from module-level values in modSmartOffice, and the title is
            ' fixed text, not passed through ml_string.
            rpt.SetParameterValue("NaslovDokumenta", "FINANCIJSKI INDEKSI POSLOVANJA")
            rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            rpt.SetParameterValue("Tel", modSmartOffice.mTelefon)
            rpt.SetParameterValue("Fax", modSmartOffice.mFax)
            rpt.SetParameterValue("Ziro", modSmartOffice.mZiro)
            rpt.SetParameterValue("MB", modSmartOffice.mMB)
            rpt.SetParameterValue("OIB", modSmartOffice.mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            ' The raw picker values go to the report, so the printed period keeps the picked
            ' times, while the query used the widened day bounds.
            rpt.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("Kasa", Me.cboKasa.Text)
            ' The printed label follows rbSrepkom, while the @bez_repke value above follows
            ' rbBezRepke.
            If rbSrepkom.Checked = True Then
                rpt.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
            Else
                rpt.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))
            End If

            ' The footer combines the label with the Major.Minor.Build of the running assembly,
            ' then the machine name, the user name and the current time as dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & _
            ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)

        End Try

        ' This runs on both paths, so poruka_radim(True) is also called after the Catch has
        ' already called it.
        poruka_radim(True, "", "")

    End Sub

    Private Sub frm_financijski_index_na_proslu_godinu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The union adds a -1 row ahead of the active rows from MT; "order by MT" keeps it first
        ' whenever every real MT value is above -1.
        Dim dtNum As DataTable = SelectResult("select -1 mt, ' SVA MJESTA TROŠKA' NazivMT union all SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        Me.cboMT.DataSource = dtNum
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' The handler is called explicitly after ValueMember is set. Events raised while
        ' DataSource was being assigned could give a SelectedValue that CInt cannot convert, and
        ' the empty Catch would then leave cboKasa unfilled.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        ' DateSerial with day 1 gives the first day of the current month at midnight.
        Me.dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth supplies the last day, for example 30 for April or 29 for February in a leap
        ' year, so the default range covers the whole current month.
        Me.dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Refills cboKasa whenever cboMT changes, so the offered choices belong to the selected cboMT
    ''' value, plus a -1 row for all of them.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        Try

            ' With cboMT at -1, the filter becomes "MT=-1", so the list holds only the added " SVE
            ' BRIVOVIK" row unless Brivovik has rows with MT -1.
            Me.cboKasa.DataSource = modSmartOffice.SelectResult("Select -1 as BrBrivovik, ' SVE BRIVOVIK' as NazivBrivovik union all select BrBrivovik, NazivBrivovik from Brivovik where MT=" & CInt(Me.cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
            Me.cboKasa.DisplayMember = "NazivBrivovik"
            Me.cboKasa.ValueMember = "BrBrivovik"
            ' Any exception, such as a SelectedValue that CInt cannot convert, is swallowed, and
            ' cboKasa keeps its previous list.
            Me.cboKasa.Enabled = True

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Item sales report with sales shares. It uses the same parameters and the same error handling.
    ''' </summary>
    Private Sub btn_prodaja_artikala_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prodaja_artikala.Click

        ' poruka_radim(False) runs before the Try, so here the stored procedure call is inside the
        ' Try, unlike in the other two buttons.
        modSmartOffice.poruka_radim(False, "", "")
        Try

        Dim sqlpar(5) As SqlParameter


        sqlpar(0) = New SqlParameter("@mt", SqlDbType.Int)
        sqlpar(0).Value = Me.cboMT.SelectedValue

        sqlpar(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        sqlpar(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

        sqlpar(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        sqlpar(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

        sqlpar(3) = New SqlParameter("@kasa", SqlDbType.Int)
        sqlpar(3).Value = Me.cboKasa.SelectedValue

        sqlpar(4) = New SqlParameter("@sank", SqlDbType.Int)
        sqlpar(4).Value = -1

        sqlpar(5) = New SqlParameter("@bez_repke", SqlDbType.Int)
        sqlpar(5).Value = IIf(Me.rbBezRepke.Checked = True, 1, 0)

        ' Only the procedure name, report class and title differ from the financial indices
        ' button; the parameters are built the same way.
        Dim dtSP As DataTable = SelectFromSP("promet_artikli_indexi", sqlpar, Nothing)

        ' The report's field layout must match the columns that promet_artikli_indexi returns,
        ' because SetDataSource binds the whole table.
        Dim rpt As New rpt_promet_artikli_indexi
        rpt.SetDataSource(dtSP)
        frmCR.CrystalReportViewer1.ReportSource = rpt


        rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
        rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
        rpt.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))

        rpt.SetParameterValue("NaslovDokumenta", "ROBNI PREGLED S UDJELIMA U PRODAJI")
        rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
        rpt.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
        rpt.SetParameterValue("Tel", modSmartOffice.mTelefon)
        rpt.SetParameterValue("Fax", modSmartOffice.mFax)
        rpt.SetParameterValue("Ziro", modSmartOffice.mZiro)
        rpt.SetParameterValue("MB", modSmartOffice.mMB)
        rpt.SetParameterValue("OIB", modSmartOffice.mOIB)
        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
        rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
        rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

        rpt.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
        rpt.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
        rpt.SetParameterValue("MT", Me.cboMT.Text)
        rpt.SetParameterValue("Kasa", Me.cboKasa.Text)
        If rbSrepkom.Checked = True Then
            rpt.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
        Else
            rpt.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))
        End If

        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & _
        ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try

        poruka_radim(True, "", "")
    End Sub

    ''' <summary>
    ''' Purchasing and sales by location report, built with the same parameters and flow as
    ''' btn_indexi_poslovanja_Click.
    ''' </summary>
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click

        modSmartOffice.poruka_radim(False, "", "")

        Dim sqlpar(5) As SqlParameter


        sqlpar(0) = New SqlParameter("@mt", SqlDbType.Int)
        sqlpar(0).Value = Me.cboMT.SelectedValue

        sqlpar(1) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        sqlpar(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

        sqlpar(2) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        sqlpar(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

        sqlpar(3) = New SqlParameter("@kasa", SqlDbType.Int)
        sqlpar(3).Value = Me.cboKasa.SelectedValue

        sqlpar(4) = New SqlParameter("@sank", SqlDbType.Int)
        sqlpar(4).Value = -1

        sqlpar(5) = New SqlParameter("@bez_repke", SqlDbType.Int)
        sqlpar(5).Value = IIf(Me.rbBezRepke.Checked = True, 1, 0)

        ' The result is bound to rpt_nabava_prodaja, so the columns of nabava_prodaja must match
        ' that report's fields.
        Dim dtSP As DataTable = SelectFromSP("nabava_prodaja", sqlpar, Nothing)


        Try
            Dim rpt As New rpt_nabava_prodaja
            rpt.SetDataSource(dtSP)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mNaplatnoMjesto", ml_string(6401, "Naplatno mjesto - kasa:"))

            ' Only this title and the report class set this button apart once the data is loaded.
            rpt.SetParameterValue("NaslovDokumenta", "NABAVA I PRODAJA PO LOKACIJAMA")
            rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            rpt.SetParameterValue("Tel", modSmartOffice.mTelefon)
            rpt.SetParameterValue("Fax", modSmartOffice.mFax)
            rpt.SetParameterValue("Ziro", modSmartOffice.mZiro)
            rpt.SetParameterValue("MB", modSmartOffice.mMB)
            rpt.SetParameterValue("OIB", modSmartOffice.mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            rpt.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("Kasa", Me.cboKasa.Text)
            If rbSrepkom.Checked = True Then
                rpt.SetParameterValue("VrstaIspisa", ml_string(2303, "Pregled s reprezentacijom"))
            Else
                rpt.SetParameterValue("VrstaIspisa", ml_string(2302, "Pregled bez reprezentacije"))
            End If

            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & _
            ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)

        End Try

        ' As in the first button, this closing call also runs after an exception was shown.
        poruka_radim(True, "", "")

    End Sub
End Class
