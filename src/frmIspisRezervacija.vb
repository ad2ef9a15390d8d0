' Prints a report of reservations filtered by MT, kasa, date range and active status. On load, the
' MT combo is filled from the MT table and the stored default is preselected. PostaviKasu then
' fills the kasa combo with the brivovik rows of that MT. btnIspis builds the query from these
' selections and passes the rows and label and company parameters to rptRezervacije. It then shows
' the report maximised in frmCR's viewer. The kasa list depends on the selected MT, so PostaviKasu
' must run after the MT list is bound.
Imports DevExpress.XtraEditors

Public Class frmIspisRezervacija
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmIspisRezervacija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        If PostojiMT() Then
            cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
            cboMT.DisplayMember = "NazivMT"
            cboMT.ValueMember = "MT"
            ' Reads the saved default MT, using "0" when none is stored; Val turns any non-numeric
            ' text into 0 before CLng.
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        Else
            XtraMessageBox.Show(ml_string(3508, "Mjesta troška nisu definirana."), ml_string(231, "Cjenik"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        ' Runs after both branches, so the kasa list is attempted even when no MT rows were
        ' loaded.
        PostaviKasu()
    End Sub

    Public Sub PostaviKasu()
        Try
            ' The kasa list is rebuilt only for the currently selected MT; when none exist, the
            ' previous DataSource stays bound. Any exception raised in this block is discarded, so
            ' loading continues.
            If PostojiKasa(CLng(cboMT.SelectedValue)) Then
                cboKasa.DataSource = SelectResult("Select BrBrivovik,NazivBrivovik from brivovik where mt=" & CLng(cboMT.SelectedValue) & " order by BrBrivovik", Nothing, True)
                cboKasa.DisplayMember = "NazivBrivovik"
                cboKasa.ValueMember = "BrBrivovik"
            Else
                XtraMessageBox.Show(ml_string(3510, "Za odabrano mjesto troška ne postoje definirana naplatna mjesta - brivovik."), ml_string(3509, "Brze tipke"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim t As DataTable
        Try
            poruka_radim(False, "", "")
            ' Lets pending window messages be processed before the query occupies the UI thread.
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim sReport As New rptRezervacije
            ' The three queries differ only in the Aktivna filter: 1 for active, 0 for inactive,
            ' and no filter otherwise. The upper bound carries 23:59:59, so a reservation at any
            ' time on the last chosen day still falls inside Between, while the date-only lower
            ' bound starts at midnight of the first day.
            If rbAktivne.Checked = True Then
                t = SelectResult(" SELECT * from Rezervacije Where Aktivna=1 and MT= " & CLng(cboMT.SelectedValue) & " and Kasa =" & CLng(cboKasa.SelectedValue) & " and Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' order by Datum", Nothing, True)
            ElseIf rbNeaktivne.Checked = True Then
                t = SelectResult(" SELECT * from Rezervacije Where Aktivna=0 and MT= " & CLng(cboMT.SelectedValue) & " and Kasa =" & CLng(cboKasa.SelectedValue) & " and Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' order by Datum", Nothing, True)
            Else
                t = SelectResult(" SELECT * from Rezervacije Where MT= " & CLng(cboMT.SelectedValue) & " and Kasa =" & CLng(cboKasa.SelectedValue) & " and Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' order by Datum", Nothing, True)
            End If
            ' Rows are attached before the viewer receives the report and before the parameters
            ' are filled.
            sReport.SetDataSource(t)
            frmCR.CrystalReportViewer1.ReportSource = sReport
            sReport.SetParameterValue("NaslovDokumenta", ml_string(6400, "PREGLED REZERVACIJA"))
            sReport.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            sReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            sReport.SetParameterValue("mKasa", ml_string(6401, "Naplatno mjesto - kasa:"))
            sReport.SetParameterValue("mDatum", ml_string(445, "Datum"))
            sReport.SetParameterValue("mIme", ml_string(2671, "Ime"))
            sReport.SetParameterValue("mBrojOsoba", ml_string(6402, "Broj osoba"))
            sReport.SetParameterValue("mStol", ml_string(1597, "Stol"))
            sReport.SetParameterValue("mUkupnoRezervacija", ml_string(6403, "Ukupno rezervacija:"))
            ' Company header values come from module-level variables rather than from the query.
            sReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            sReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            sReport.SetParameterValue("Tel", mTelefon)
            sReport.SetParameterValue("Fax", mFax)
            sReport.SetParameterValue("Ziro", mZiro)
            sReport.SetParameterValue("OIB", mOIB)
            sReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            sReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            sReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            sReport.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            ' Footer text joins the label, the major.minor.build version, the machine name, the
            ' user name and the current time, formatted day first.
            sReport.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            sReport.SetParameterValue("DatumOd", dtpDatumOd.Value)
            sReport.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' Passes the display names shown in the combos, not their IDs.
            sReport.SetParameterValue("MT", cboMT.Text)
            sReport.SetParameterValue("Kasa", cboKasa.Text)
            ' The subtitle mirrors the radio choice and stays empty when all reservations are
            ' listed.
            If rbAktivne.Checked = True Then
                sReport.SetParameterValue("VrstaDokumenta", ml_string(4190, "AKTIVNE REZERVACIJE"))
            ElseIf rbNeaktivne.Checked = True Then
                sReport.SetParameterValue("VrstaDokumenta", ml_string(4191, "NEAKTIVNE REZERVACIJE"))
            Else
                sReport.SetParameterValue("VrstaDokumenta", "")
            End If

            ' Called with True on this path and in the Catch, pairing the False call made before
            ' the query.
            poruka_radim(True, "", "")
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, ml_string(6400, "PREGLED REZERVACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Colours and the editor localizer are applied after InitializeComponent, so the controls
    ''' exist. Localizer.Active is shared, so it affects every DevExpress editor message box.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
