' Shows how a subsidy was used for a chosen period, cost centre and employee, and prints the list
' as a Crystal report. On load, both filter combos are filled from the database, each with an
' extra -1 row meaning all, and the period is set to the current month up to now. OK sends the
' filters to the stored procedure pregled_subvencija and binds the result to the grid. The print
' button passes the grid's current data source to the report, so the printout shows the last query
' that was run.
Imports System.Data.SqlClient

Public Class frm_pregled_subvencija

    Private Sub frm_pregled_subvencija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The added -1 row's label starts with a space, so sorting by NazivMT puts it at the top
        ' of the list.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT union all select -1, ' SVA MJESTA TROŠKA' order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a non-numeric stored setting into 0, and "0" is also the default when nothing
        ' is saved.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' Uses the same -1 row with a leading space as the cost-centre list, here next to each
        ' operator's full name.
        cboDjelatnik.DataSource = SelectResult("Select id, imeoper + ' ' + prezimeoper naziv from operateri union all select -1, ' SVI DJELATNICI' order by Naziv", Nothing, True)
        cboDjelatnik.DisplayMember = "Naziv"
        cboDjelatnik.ValueMember = "ID"

        dgv_sub.AlternatingRowsDefaultCellStyle.BackColor = Color.FromArgb(255, 224, 192)
        ' On 15 March, for example, the range runs from 1 March to the current date and time of 15
        ' March.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = Date.Now
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Close()
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        Dim sParam(4) As SqlParameter
        sParam(0) = New SqlParameter("@datum_od", SqlDbType.DateTime)
        ' The start date is sent with no time, so it begins at midnight, while the end date keeps
        ' its time of day.
        sParam(0).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd")
        sParam(1) = New SqlParameter("@datum_do", SqlDbType.DateTime)
        sParam(1).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss")
        sParam(2) = New SqlParameter("@mt", SqlDbType.Int)
        sParam(2).Value = cboMT.SelectedValue
        sParam(3) = New SqlParameter("@djelatnik", SqlDbType.Int)
        sParam(3).Value = cboDjelatnik.SelectedValue
        sParam(4) = New SqlParameter("@nezakljuceni", SqlDbType.Int)
        ' Sends 0 when closed invoices are chosen and 1 otherwise.
        sParam(4).Value = IIf(rb_zakljuceni.Checked, 0, 1)

        dgv_sub.DataSource = SelectFromSP("pregled_subvencija", sParam, Nothing)
        dgv_sub.ClearSelection()

    End Sub

    Private Sub dgv_sub_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv_sub.CellContentClick

    End Sub


    ''' <summary>
    ''' Escape clears the grid selection and moves focus to the cost-centre combo, where a second
    ''' Escape closes the form.
    ''' </summary>
    Private Sub dgv_sub_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv_sub.KeyDown
        If e.KeyCode = Keys.Escape Then
            dgv_sub.ClearSelection()
            cboMT.Focus()
        End If
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An error from this first poruka_radim call is ignored, so the report is still built.
        Try
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try
        Try
            Dim objRpt As New rpt_pregled_subvencija
            objRpt.SetDataSource(Me.dgv_sub.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = objRpt

            objRpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            objRpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            objRpt.SetParameterValue("mDjelatnik", "Djelatnik:")

            objRpt.SetParameterValue("NazivDokumenta", "PREGLED KORIŠTENJA SUBVENCIJE")
            objRpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            objRpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            objRpt.SetParameterValue("Tel", mTelefon)
            objRpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            objRpt.SetParameterValue("MT", Me.cboMT.Text)
            objRpt.SetParameterValue("Djelatnik", Me.cboDjelatnik.Text)
            objRpt.SetParameterValue("DatumOd", Me.dtpDatumOd.Value)
            objRpt.SetParameterValue("DatumDo", Me.dtpDatumDo.Value)

            objRpt.SetParameterValue("vrsta_pregleda", IIf(Me.rb_zakljuceni.Checked, "ZAKLJUČENI RAČUNI", "NEZAKLJUČENI RAČUNI"))

            ' The footer holds the application's major, minor and build version, the machine name,
            ' the user name and the print timestamp.
            objRpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Calls poruka_radim(True) on the error path too, matching the False call made before
            ' the report is built.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so it changes message-box localisation
        ' for the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
