''' <summary>
''' Builds a per-article summary of mprstavke rows for one chosen MT and date range, and lets it be
''' printed. On load, the MT list is filled from active MT rows and default dates are set.
''' btnPrikazi_Click runs a single grouped query over items whose mprglava header matches the MT and
''' dates, and binds the result to dgv. btnIspis_Click passes dgv.DataSource to a Crystal Reports
''' report with header and filter parameters and shows it in frmCR, so it prints whatever the last
''' display loaded.
''' </summary>
Public Class frmBH_KalkulacijaHrane

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmBH_KalkulacijaHrane_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim dt As DataTable

        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by NazivMT", Nothing, True)

        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Preselects the MT saved in the registry setting DefMT; when the setting is missing, "0"
        ' is used, which Val turns into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The range defaults to January 1 of the current year through now.
        dtpDatumOd.Value = DateSerial(Year(Date.Now), 1, 1)
        dtpDatumDo.Value = Date.Now
  
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        ' False shows the busy indicator; both the success and failure paths below pass True to
        ' clear it.
        poruka_radim(False, "", "")

        Dim dt As DataTable = Nothing


        Try

            ' Inner level sums per article, purchase price and retail price, so one article sold
            ' at two prices gives two rows. Discount applies per line: 2 units at MPC 10 with
            ' popust 10 give MPV 18. The middle level splits the fixed 17 out of MPV, and the
            ' outer level derives net value and margin. For example, MPV 117 gives PDVIznos 17 and
            ' MPVBezPDV 100, and with NV 80, RUC is 20. Only Vrsta = 0 rows count, and the end
            ' date is widened to 23:59:59 so the whole last day is included.
            dt = SelectResult(" select y.NazivArtikla,y.Kolicina,y.NC,y.NV," & _
                               "round((y.MPV-y.PDVIznos-y.NV),2) as RUC," & _
                               "round((y.MPV-y.PDVIznos),2) as MPVBezPDV," & _
                               "y.PDVStopa,y.PDVIznos,y.MPC,y.MPV" & _
                               " from (Select x.NazivArtikla,x.Kolicina,round(x.NC,2)as NC," & _
                               "round(x.NV,2) as NV,x.PDVStopa,round(x.MPV-(x.MPV/1.17),2) as PDVIznos,x.MPC,round(x.MPV,2) as MPV" & _
                               " from (Select mprs.NazivArtikla,isnull(Sum(mprs.Kolicina),0) as Kolicina,mprs.NC,isnull(sum(mprs.kolicina*mprs.nc),0) as NV," & _
                               " isnull(sum(mprs.kolicina*mprs.mpc*(1-(mprs.popust/100))),0) as MPV,mprs.MPC, 17 as PDVStopa" & _
                               " from mprstavke mprs" & _
                               " where id in (select id from mprglava where mt=" & cboMT.SelectedValue & " and datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "')" & _
                               " and mprs.Vrsta = 0" & _
                               " group by mprs.NazivArtikla,mprs.NC,mprs.MPC)x)y" & _
                               " order by y.NazivArtikla", Nothing, True)

            dgv.DataSource = dt

            poruka_radim(True, "", "")

        Catch ex As Exception

            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") + vbNewLine + vbNewLine + ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)   'GREŠKA PRI PRIKAZU

        End Try

    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        ' Runs after every rebind, so a freshly loaded grid shows no selected row.
        dgv.ClearSelection()
    End Sub


    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try

            poruka_radim(False, "", "")

        Catch ex As Exception

        End Try

        Try

            Dim rpt As New rptBH_KalkulacijaHrane

            ' The report takes the same DataTable the grid shows, so its rows match the last
            ' successful display.
            rpt.SetDataSource(dgv.DataSource)
            ' frmCR is used as the project's default form instance, so repeated prints reuse that
            ' one viewer.
            frmCR.CrystalReportViewer1.ReportSource = rpt


            'header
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


            ' Footer text combines the Major.Minor.Build version, the machine name, the user name
            ' and the print timestamp.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            ' Passes the displayed MT name, not its key.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            poruka_radim(True, "", "")

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception

            ' A failure here clears the busy indicator and shows the error message.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") + vbNewLine + vbNewLine + ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)   'GREŠKA PRI PRIKAZU
            Return

        End Try

   
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' The localizer is static, so it applies to later DevExpress editors and message boxes
        ' too, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer

    End Sub

End Class
