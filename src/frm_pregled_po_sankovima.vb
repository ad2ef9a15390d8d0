' Shows item turnover for a cost centre, register and bar number over a date range, and prints it.
' Load fills the cost-centre combo and sets the range to the current month. Each change of cost
' centre refills the register combo. The show button first queries matching bill ids, from Racunig
' for unclosed bills and from MprGlava otherwise. It joins them into a comma-separated list and
' passes that, with a flag, to a stored procedure whose first table becomes the grid source. The
' print button then hands whatever the grid holds to a Crystal report shown in frmCR.
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Public Class frm_pregled_po_sankovima
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is shared, so this localizer applies to every DevExpress control and
        ' message box in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()


    End Sub
  
    Private Sub frm_pregled_po_sankovima_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtMT As DataTable
        ' The UNION adds a synthetic -1 row meaning all cost centres, and ordering by MT places it
        ' ahead of non-negative MT values.
        dtMT = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT order by MT", Nothing, True)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        dtpDatumOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        ' Concatenating " 23:59:59" turns the date into a string that is converted back to a Date,
        ' so the range ends at the last second of the month.
        dtpDatumDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month)) & " 23:59:59"
        Try 'automatsko popunjavanje brivovik za MT
            ' Same branching as the SelectedValueChanged handler; a failure in either branch is
            ' swallowed and leaves the register combo as it was.
            If (cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0) Then
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT -1 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik order by BrBrivovik", Nothing, True)
                cboKasa.Enabled = False
            Else
                ' The -1 and 0 rows read FROM Brivovik with the same MT filter, so they appear only if
                ' that cost centre has at least one register. UNION keeps one copy of each.
                cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " UNION SELECT -1 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'GRUPE NAPLATNIH MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            End If
        Catch ex As Exception

        End Try

        DataGridView1.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Dim mstring As String = ""
        Dim dsPromet As DataSet, id_racuna_zakljucenih As String = "", dtIDzakljucenih As DataTable
        Dim izbog_greske(0) As String

        ' An empty register list gives no selected value, so nothing is queried.
        If cboKasa.SelectedValue Is Nothing Then Exit Sub
        'napunjavam id-ove zakljucenih računa
        If rbNezakljuceni.Checked Then 'ako je nezaclucene
            ' The "X=-1" terms make -1 a wildcard. For cost centre 3 and register -1 this yields
            ' "(MT=3 or 3=-1) and (kasa=-1 or -1= -1)", which keeps only MT 3 but any register. A
            ' register value of 0 is not a wildcard and filters kasa=0.
            mstring = " select id from Racunig where (MT=" & cboMT.SelectedValue & " or " _
                                                           & cboMT.SelectedValue & "=-1) and " _
            & " (kasa=" & cboKasa.SelectedValue & " or " & cboKasa.SelectedValue & "= -1) and " _
            & " Sank = " & nudSank.Value _
            & " and " _
            & " Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
        Else '-- ako su racuni zakljuceni
            ' Same filter as the unclosed branch, but read from the closed-bill table.
            mstring = "select id from MprGlava where (MT=" & cboMT.SelectedValue.ToString & " or " _
                                                           & cboMT.SelectedValue.ToString & "=-1) and " _
            & " (kasa=" & cboKasa.SelectedValue.ToString & " or " & cboKasa.SelectedValue.ToString & "= -1) and " _
            & " Sank = " & nudSank.Value.ToString _
            & " and " _
            & " Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'"
        End If

        dtIDzakljucenih = modSmartOffice.SelectResult(mstring, Nothing, True)
        ' Builds the id list without a trailing comma: ids 5, 9 and 12 give "5,9,12".
        For i As Integer = 0 To dtIDzakljucenih.Rows.Count - 1
            id_racuna_zakljucenih += dtIDzakljucenih.Rows(i)("id").ToString
            If i < dtIDzakljucenih.Rows.Count - 1 Then
                id_racuna_zakljucenih += ","
            End If

        Next
        ' With no matching bills the procedure still receives a non-empty list, "-1".
        If id_racuna_zakljucenih = "" Then
            id_racuna_zakljucenih = "-1"
        End If
        dsPromet = Nothing
        Dim sqlParam(1) As SqlParameter
        Dim sqlParamIzlaz(1) As SqlParameter

        sqlParam(0) = New SqlParameter("@idovi_racuna", SqlDbType.NVarChar)
        sqlParam(0).Value = id_racuna_zakljucenih
        sqlParam(1) = New SqlParameter("@nezakljuceni", SqlDbType.Int)
        ' The procedure gets 1 for unclosed bills and 0 for closed ones, matching the table the
        ' ids came from.
        sqlParam(1).Value = IIf(rbNezakljuceni.Checked, 1, 0)
        Try
            ' An exception here also leaves dsPromet as Nothing, so it reaches the same error
            ' branch below.
            dsPromet = modSmartOffice.SelectDSFromSP("promet_artikli_all_po_id", sqlParam, izbog_greske, Nothing)
        Catch ex As Exception

        End Try
        ' SelectDSFromSP returns Nothing when the procedure fails; the error is then shown and the
        ' grid is left as it was.
        If dsPromet Is Nothing Then
            XtraMessageBox.Show(ml_string(3406, "GREŠKA PRI UČITAVANJU PODATAKA !"), "PREGLED PROMETA PO ŠANKOVIMA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' Only the first result table is shown; the print button reuses this same object.
        DataGridView1.DataSource = dsPromet.Tables(0)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Also fires while the cost-centre combo is being bound in Load, so the register list follows
    ''' every change of cost centre.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboMT.SelectedValueChanged
        Try 'automatsko popunjavanje brivovik za MT
            ' -1 (all cost centres) or 0 lists every register plus the -1 "all" row.
            If (cboMT.SelectedValue = -1 Or cboMT.SelectedValue = 0) Then
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik UNION SELECT -1 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik order by BrBrivovik", Nothing, True)
                ' The combo is locked, so the -1 row, which sorts ahead of non-negative register
                ' numbers, stays selected and the show query does not filter by register.
                cboKasa.Enabled = False
            Else
                ' Registers of the chosen cost centre plus the -1 "all" and 0 "groups" rows, all
                ' sorted by BrBrivovik.
                cboKasa.DataSource = modSmartOffice.SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " UNION SELECT -1 as MT, -1 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " UNION SELECT 0 as MT, 0 as BrBrivovik, 'GRUPE NAPLATNIH MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT=" & cboMT.SelectedValue & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
                cboKasa.Enabled = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim rptPrometArtiklaPoSankovima As rpt_pregled_po_sankovima

        Try
            ' Called with False before the report is built and with True only if building fails.
            ' Errors from this call itself are ignored.
            modSmartOffice.poruka_radim(False, "", "")
        Catch ex As Exception

        End Try

        Try
            rptPrometArtiklaPoSankovima = New rpt_pregled_po_sankovima
            ' The report prints the grid's current source, normally the first table from the last
            ' successful show.
            rptPrometArtiklaPoSankovima.SetDataSource(DataGridView1.DataSource)
            ' The viewer only renders when frmCR is shown below, after all parameters have been
            ' set.
            frmCR.CrystalReportViewer1.ReportSource = rptPrometArtiklaPoSankovima
            rptPrometArtiklaPoSankovima.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rptPrometArtiklaPoSankovima.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rptPrometArtiklaPoSankovima.SetParameterValue("mKasa", "Kasa:")
            rptPrometArtiklaPoSankovima.SetParameterValue("mSank", "Šank:")
            rptPrometArtiklaPoSankovima.SetParameterValue("NazivDokumenta", "PREGLED PROMETA PO ŠANKOVIMA")
            rptPrometArtiklaPoSankovima.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            rptPrometArtiklaPoSankovima.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            rptPrometArtiklaPoSankovima.SetParameterValue("Tel", modSmartOffice.mTelefon)
            rptPrometArtiklaPoSankovima.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            ' These are the combos' current display texts and the current date pickers. If the
            ' user changed them after the last show, the header can differ from the printed data.
            rptPrometArtiklaPoSankovima.SetParameterValue("MT", cboMT.Text)
            rptPrometArtiklaPoSankovima.SetParameterValue("Kasa", cboKasa.Text)
            rptPrometArtiklaPoSankovima.SetParameterValue("Sank", nudSank.Value.ToString)
            rptPrometArtiklaPoSankovima.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rptPrometArtiklaPoSankovima.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' Footer reads as the localized prefix followed by "major.minor.build, computer, user,
            ' dd.MM.yyyy HH:mm:ss".
            rptPrometArtiklaPoSankovima.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                                                           & My.Application.Info.Version.Minor & "." _
                                                           & My.Application.Info.Version.Build & ", " _
                                                           & My.Computer.Name & ", " _
                                                           & My.User.Name & ", " _
                                                           & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch err As Exception
            modSmartOffice.poruka_radim(True, "", "")
        End Try

    End Sub

End Class
