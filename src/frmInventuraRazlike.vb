' Shows and prints the differences of a stock count, meaning the lines where the counted quantity
' differs from the quantity before counting. On load the cost-centre combo is filled, and
' committing a cost centre (or first focusing its combo) fills cboPriprema with that centre's
' counts. PrikaziRazlike reads the chosen count's header into the form controls and its differing
' lines into the grid. btnIspis_Click builds a detail query and a per-VAT-rate summary query,
' binds them to the report and its first subreport, and copies header values from the controls.
' The ID selected in cboPriprema is the key shared by every query.
Imports SmartOffice
Imports CrystalDecisions.Shared
Public Class frmInventuraRazlike
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim LM As String = ""
        Dim LM2 As String = ""
        Dim LM3 As String = ""

        Try

            ' poruka_radim is called with False before work starts and with True when it ends, on
            ' both the success and the error path, so every new exit path must also call it with
            ' True.
            poruka_radim(False, "", "")

        Catch ex As Exception

        End Try
        Try

            ' Picks the filter: surpluses keep lines where KolicinaPoslije > KolicinaPrije,
            ' shortages keep lines where it is lower, and otherwise all differing lines are kept.
            ' LM stays empty in that last case, so vrsta_ispisa prints blank.
            If rb_viskovi.Checked = True Then
                LM = "INVENTURNI VIŠKOVI"
                ' Naziv gets the article code appended in parentheses only when Sifra is
                ' non-empty. Iznos is the new quantity times MPC, so 3 units at 10.00 give 30.00.
                LM3 = " SELECT InventuraS.BrStavke, InventuraS.EAN, " _
& "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, " _
& "InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " _
& " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " _
& "InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos,InventuraS.NC,InventuraS.MarzaIznos,InventuraS.PDVIZnos " _
& " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " _
& " WHERE InventuraS.ID = " & CLng(cboPriprema.SelectedValue) _
& " AND InventuraS.KolicinaPoslije > InventuraS.KolicinaPrije" _
& " ORDER BY Artikli.Naziv"
                ' Per VAT rate, osnovica sums difference × (MPC − Ambalaza − PDVIznos) and pdv
                ' sums difference × PDVIznos. For example, before 2 and after 5 with MPC 12.50,
                ' Ambalaza 0.50 and PDVIznos 2.00 gives a difference of 3, a base of 30.00 and VAT
                ' of 6.00.
                LM2 = "select pdvstopa, " _
& "sum((kolicinaposlije-kolicinaprije)*(MPC-AMBALAZA-PDVIZNOS)) osnovica, " _
& "sum((kolicinaposlije-kolicinaprije) * pdviznos) pdv " _
& "from inventuraS where id=" & CLng(cboPriprema.SelectedValue) _
& " and kolicinaposlije > kolicinaPrije group by pdvstopa"
            ElseIf rb_manjkovi.Checked = True Then
                LM = "INVENTURNI MANJKOVI"
                LM3 = " SELECT InventuraS.BrStavke, InventuraS.EAN, " _
& "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, " _
& "InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " _
& " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " _
& "InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos,InventuraS.NC,InventuraS.MarzaIznos,InventuraS.PDVIZnos " _
& " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " _
& " WHERE InventuraS.ID = " & CLng(cboPriprema.SelectedValue) _
& " AND InventuraS.KolicinaPoslije < InventuraS.KolicinaPrije" _
& " ORDER BY Artikli.Naziv"
                ' For shortages the difference is negative, so both sums come out negative. For
                ' example, before 5 and after 2 with the same prices gives a base of −30.00.
                LM2 = "select pdvstopa, " _
& "sum((kolicinaposlije-kolicinaprije)*(MPC-AMBALAZA-PDVIZNOS)) osnovica, " _
& "sum((kolicinaposlije-kolicinaprije) * pdviznos) pdv " _
& "from inventuraS where id=" & CLng(cboPriprema.SelectedValue) _
& " and kolicinaposlije < kolicinaPrije group by pdvstopa"
            Else
                LM3 = " SELECT InventuraS.BrStavke, InventuraS.EAN, " _
& "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, " _
& "InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " _
& " InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " _
& "InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos,InventuraS.NC,InventuraS.MarzaIznos,InventuraS.PDVIZnos " _
& " FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla " _
& " WHERE InventuraS.ID = " & CLng(cboPriprema.SelectedValue) _
& " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije" _
& " ORDER BY Artikli.Naziv"
                ' This summary has no quantity filter, but unchanged lines add nothing because
                ' their difference is 0.
                LM2 = "select pdvstopa, " _
& "sum((kolicinaposlije-kolicinaprije)*(MPC-AMBALAZA-PDVIZNOS)) osnovica, " _
& "sum((kolicinaposlije-kolicinaprije) * pdviznos) pdv " _
& "from inventuraS where id=" & CLng(cboPriprema.SelectedValue) _
& " group by pdvstopa"
            End If
            Dim dt As DataTable = SelectResult(LM3, Nothing, True)
            Dim dt1 As DataTable = SelectResult(LM2, Nothing, True)
            Dim rpt As New rptInventuraRazlike

            ' The VAT summary goes to the first subreport and the line detail to the main report,
            ' so this relies on the report design keeping the summary subreport at index 0.
            rpt.Subreports(0).SetDataSource(dt1)
            rpt.SetDataSource(dt)
            ' The report the shared viewer currently holds is captured before the swap and only
            ' closed and disposed afterwards. The identity check keeps the new report from being
            ' disposed.
            Dim stariIzvjestaj As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            If stariIzvjestaj IsNot Nothing AndAlso stariIzvjestaj IsNot rpt Then
                stariIzvjestaj.Close()
                stariIzvjestaj.Dispose()
            End If
            ' Each label comes from ml_string with a numeric key and a fallback text.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            rpt.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))
            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            rpt.SetParameterValue("mZalihaPrije", ml_string(940, "Zaliha prije"))
            rpt.SetParameterValue("mNovaZaliha", ml_string(941, "Nova zaliha"))

            rpt.SetParameterValue("mNC", ml_string(117, "NC"))
            rpt.SetParameterValue("mMarzaIznos", ml_string(2216, "Marža iznos"))
            rpt.SetParameterValue("mPDVIznos", ml_string(2347, "PDV iznos"))
            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
            rpt.SetParameterValue("mVisak", ml_string(6388, "Višak"))
            rpt.SetParameterValue("mManjak", ml_string(6389, "Manjak"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6390, "INVENTURNE RAZLIKE"))
            rpt.SetParameterValue("mPotpis", ml_string(6391, "Potpis:"))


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

            ' The footer shows the application's major.minor.build version, the machine name, the
            ' user name and the current time formatted as dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " JaltaNix Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build _
            & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Header fields are read from the form controls, which PrikaziRazlike fills from the
            ' selected count.
            PrikaziRazlike()
            ' These values come from the controls that PrikaziRazlike has just refreshed, so they
            ' must stay after that call.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)

            ' Prints the count number, a slash, then the year.
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            rpt.SetParameterValue("vrsta_ispisa", LM)
            ' The viewer is shown only after every parameter is set. Any exception above skips
            ' showing it and reports the message instead.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            MsgBox(ex.Message)

        End Try
    End Sub

    Private Sub cboPriprema_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPriprema.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Loads the selected count's header from InventuraG into the form controls, then binds its
    ''' differing lines to the grid. If no header row exists, only the status label is cleared and
    ''' the date, number, year and note keep their earlier values.
    ''' </summary>
    Sub PrikaziRazlike()
        Try
            poruka_radim(False, "", "")
            ' Lets pending window messages be processed before the queries run.
            Application.DoEvents()

        Catch ex As Exception

        End Try
        Try
            Dim LM As New DataTable
            LM = SelectResult("Select * from InventuraG where ID=" & CLng(cboPriprema.SelectedValue), Nothing, True)
            If LM.Rows.Count > 0 Then
                dtpDatum.Value = LM.Rows(0).Item("Datum")
                nudGodina.Value = CDec(LM.Rows(0).Item("Godina"))
                nudBroj.Value = CDec(LM.Rows(0).Item("BrInventure"))
                txtNapomena.Text = LM.Rows(0).Item("Napomena").ToString
                ' Storno is checked only for concluded counts. Unconcluded counts always show the
                ' not-concluded text whatever Storno holds.
                If LM.Rows(0).Item("Zakljuceno") = True Then
                    If LM.Rows(0).Item("Storno") = True Then
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If
                lblStatusDok.Visible = True
            Else
                lblStatusDok.Text = ""

            End If
            LM = Nothing

            ' Uses the same filter as the report's combined view but orders by BrStavke, while the
            ' report orders by Naziv.
            LM = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, " _
& "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, InventuraS.IDArtikla, " _
& "InventuraS.KolicinaPrije,  InventuraS.KolicinaPoslije, InventuraS.PDVStopa,  InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.MPC, " _
& " InventuraS.KolicinaPoslije * InventuraS.MPC AS Iznos  FROM Artikli INNER JOIN " _
& " InventuraS ON Artikli.ID = InventuraS.IDArtikla  WHERE InventuraS.ID = " & CLng(cboPriprema.SelectedValue) _
& " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije " _
& " ORDER BY InventuraS.BrStavke ", Nothing, True)
            dgvRazlikeINV.DataSource = LM
            ' Clearing CurrentCell leaves no cell selected after rebinding.
            dgvRazlikeINV.CurrentCell = Nothing

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Errors here are swallowed without a message. The caller btnIspis_Click still goes on
            ' to print with whatever the controls hold.
            poruka_radim(True, "", "")

        End Try
    End Sub
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        PrikaziRazlike()
    End Sub

    Private Sub frmInventuraRazlike_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Cost centres are listed by name, and their MT code is the value later used to filter
        ' counts.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost centre comes from the stored DefMT setting, read with Val and converted
        ' with CLng, with "0" when the setting is missing.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub

    ''' <summary>
    ''' Setting SelectedValue in code does not raise SelectionChangeCommitted, so the count list for
    ''' the default cost centre is filled only once the combo gets focus.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        If cboPriprema.DataSource Is Nothing Then cboMT_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Lists only counts with VrstaSkladista 'T' and VrstaInventure 1 for the selected centre. They
    ''' are shown by date, newest ID first, with the ID as the value the other queries use.
    ''' </summary>
    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        Try

            ' Clearing the text first drops the previous count's displayed entry before rebinding.
            cboPriprema.Text = Nothing

            cboPriprema.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE MT=" & CLng(cboMT.SelectedValue) & " and VrstaSkladista = 'T' and VrstaInventure = 1 ORDER BY ID DESC", Nothing, True)
            cboPriprema.DisplayMember = "Datum"
            cboPriprema.ValueMember = "ID"
        Catch ex As Exception

        End Try
    End Sub

    Private Sub dgvRazlikeINV_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRazlikeINV.CellContentClick

    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' postavi_boje gets the form itself and its result becomes the form's background colour.
        BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so assigning it here affects DevExpress
        ' dialogs across the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer ' translates strings in MessageBox metadialog to current language
        ' Add any initialization after the InitializeComponent() call.

    End Sub
End Class
