' Shows and prints the stock differences of one inventory count. Load fills the cost-centre list.
' Committing a cost centre, or focusing its list before any count is loaded, fills cboPriprema
' with that centre's counts. PrikaziRazlike loads the chosen count's header into the form and puts
' the changed items into the grid. btnIspis_Click builds the Crystal report, places it in the
' shared frmCR viewer and calls PrikaziRazlike before it reads the header controls into report
' parameters.
Imports System.Data.OleDb
Public Class frmInventuraRazlikeUGO

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim ds As DataTable
        Dim sSQL As String
        Try
            ' poruka_radim is called with no argument before the work and with True once it ends,
            ' on both the success and the error path; the Try around this call keeps a failure
            ' here from stopping the print, and DoEvents lets the form repaint first.
            poruka_radim()
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Dim Report As rptInventuraRazlikeUGO

        Try
            ' Both queries return the grouping as Grup and GrupNaziv, so the report groups the
            ' same way in either mode: by department, or by the Hrana flag, where 0 gives 'Piće'
            ' and any other value gives 'Hrana'.
            If rbOdjeli.Checked Then
                sSQL = "SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, InventuraS.IDArtikla, " & _
                    "InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                    "InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.NC, " & _
                    "InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos, Artikli.Odjel as Grup, Odjeli.Naziv as GrupNaziv " & _
                    "FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla "
                ' A LEFT join keeps articles that have no matching department; for those rows
                ' GrupNaziv comes back null.
                sSQL &= "Left join Odjeli on Artikli.Odjel = Odjeli.ID "
                sSQL &= "WHERE InventuraS.ID = " & cboPriprema.SelectedValue
                ' Only lines whose counted quantity differs from the book quantity are printed. In
                ' this query Iznos is KolicinaPoslije * NC, not the difference: with prije 10,
                ' poslije 7 and NC 2 the report gets Iznos 14, while the grid shows Razlika -3 and
                ' Iznos -6.
                sSQL &= " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije "
                sSQL &= "ORDER BY Artikli.Odjel, Artikli.Naziv "
            Else
                sSQL = "SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, InventuraS.IDArtikla, " & _
                    "InventuraS.KolicinaPrije, InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                    "InventuraS.PDVIznos, InventuraS.Ambalaza, InventuraS.NC, " & _
                    "InventuraS.KolicinaPoslije * InventuraS.NC AS Iznos, Artikli.Hrana as Grup, 'GrupNaziv' = case (Artikli.Hrana) when 0 then 'Piće' else 'Hrana' End " & _
                    "FROM Artikli INNER JOIN InventuraS ON Artikli.ID = InventuraS.IDArtikla "
                sSQL &= "WHERE InventuraS.ID = " & cboPriprema.SelectedValue
                sSQL &= " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije "
                sSQL &= "ORDER BY Artikli.Hrana, Artikli.Naziv "
            End If

            ds = SelectResult(sSQL)

            Report = New rptInventuraRazlikeUGO
            Report.SetDataSource(ds)

            ' The report already in the viewer is taken before it is replaced, then closed and
            ' disposed; the IsNot Report check keeps the report just assigned from being disposed.
            Dim stariIzvjestaj As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            frmCR.CrystalReportViewer1.ReportSource = Report
            If stariIzvjestaj IsNot Nothing AndAlso stariIzvjestaj IsNot Report Then
                stariIzvjestaj.Close()
                stariIzvjestaj.Dispose()
            End If

            ' Each caption is sent through ml_string with a numeric key and default text, so the
            ' report itself holds no fixed label wording.
            Report.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            Report.SetParameterValue("mBrojInventure", ml_string(6385, "Broj inventure:"))
            Report.SetParameterValue("mDatumInventure", ml_string(935, "Datum inventure:"))

            Report.SetParameterValue("mRB", ml_string(57, "RB"))
            Report.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
            Report.SetParameterValue("mZalihaPrije", ml_string(940, "Zaliha prije"))
            Report.SetParameterValue("mNovaZaliha", ml_string(941, "Nova zaliha"))
            Report.SetParameterValue("mNC", ml_string(117, "NC"))
            Report.SetParameterValue("mVisak", ml_string(6388, "Višak"))
            Report.SetParameterValue("mManjak", ml_string(6389, "Manjak"))

            Report.SetParameterValue("NaslovDokumenta", ml_string(6390, "INVENTURNE RAZLIKE"))
            Report.SetParameterValue("mPotpis", ml_string(6391, "Potpis:"))

            ' The company block comes from the shared m* variables, while the captions beside it
            ' come from ml_string.
            Report.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            Report.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            Report.SetParameterValue("Tel", mTelefon)
            Report.SetParameterValue("Fax", mFax)
            Report.SetParameterValue("Ziro", mZiro)
            Report.SetParameterValue("MB", mOIB)

            Report.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            Report.SetParameterValue("mFax", ml_string(23, "Fax:"))
            Report.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            Report.SetParameterValue("mMB", ml_string(15, "OIB:"))

            ' The footer joins the application's major.minor.build version, the machine name, the
            ' user name and the current time.
            Report.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                My.Application.Info.Version.Build & ", " & _
                My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' This call reloads the date, number, note and status controls from InventuraG, so the
            ' parameters below match the chosen count. cboMT is not touched, so MT is whatever
            ' cost centre is shown.
            PrikaziRazlike()
            Report.SetParameterValue("MT", cboMT.Text)
            Report.SetParameterValue("Datum", dtpDatum.Value)
            Report.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            Report.SetParameterValue("Napomena", txtNapomena.Text)
            Report.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()
            poruka_radim(True)

        Catch ex As Exception
            poruka_radim(True)
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub cboPriprema_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPriprema.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills the header controls and the differences grid for the count chosen in cboPriprema;
    ''' btnPrikazi and printing both rely on it.
    ''' </summary>
    Public Sub PrikaziRazlike()

        Try
            poruka_radim()
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Dim dt As DataTable
        Dim ds As DataTable

        Try

            dt = New DataTable
            ' If no header row is found, only the status text is cleared; date, number and note
            ' keep their earlier values.
            dt = SelectResult("Select * from InventuraG where ID=" & cboPriprema.SelectedValue)
            If dt.Rows.Count > 0 Then
                dtpDatum.Value = dt.Rows(0).Item("Datum")
                nudGodina.Value = dt.Rows(0).Item("Godina")
                nudBroj.Value = dt.Rows(0).Item("BrInventure")
                txtNapomena.Text = dt.Rows(0).Item("Napomena").ToString
                ' The status is storno or closed only when Zakljuceno is True; an open count shows
                ' as not closed whatever Storno holds.
                If dt.Rows(0).Item("Zakljuceno") = True Then
                    If dt.Rows(0).Item("Storno") = True Then
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    End If
                Else
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                End If

                ' Visible is only ever set to True here; when no header row is found, the label is
                ' emptied but not hidden.
                lblStatusDok.Visible = True
            Else
                lblStatusDok.Text = ""
            End If
            dt = Nothing

            ds = Nothing
            If rbOdjeli.Checked Then
                ' Razlika is poslije minus prije, so a positive value is a surplus and a negative
                ' one a shortage. Iznos values that difference at NC. Rows are sorted only by
                ' group, not by name.
                ds = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, " & _
                 " InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                 " InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                 " InventuraS.KolicinaPoslije - InventuraS.KolicinaPrije as Razlika, InventuraS.Ambalaza, InventuraS.NC, " & _
                 " ( InventuraS.KolicinaPoslije - InventuraS.KolicinaPrije ) * InventuraS.NC AS Iznos, Artikli.Odjel  " & _
                 "FROM Artikli INNER JOIN  " & _
                 "InventuraS ON Artikli.ID = InventuraS.IDArtikla  " & _
                 "WHERE InventuraS.ID = " & cboPriprema.SelectedValue & _
                 " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije " & _
                 " ORDER BY Artikli.Odjel ")
            Else
                ds = SelectResult("SELECT InventuraS.BrStavke, InventuraS.EAN, Artikli.Naziv, " & _
                  " InventuraS.IDArtikla, InventuraS.KolicinaPrije, " & _
                  " InventuraS.KolicinaPoslije, InventuraS.PDVStopa, " & _
                  " InventuraS.KolicinaPoslije - InventuraS.KolicinaPrije as Razlika, InventuraS.Ambalaza, InventuraS.NC, " & _
                  " ( InventuraS.KolicinaPoslije - InventuraS.KolicinaPrije ) * InventuraS.NC AS Iznos, Artikli.Hrana  " & _
                  "FROM Artikli INNER JOIN  " & _
                  "InventuraS ON Artikli.ID = InventuraS.IDArtikla  " & _
                  "WHERE InventuraS.ID = " & cboPriprema.SelectedValue & _
                  " AND InventuraS.KolicinaPoslije <> InventuraS.KolicinaPrije " & _
                  " ORDER BY Artikli.Hrana ")
            End If

            dgvRazlikeINV.DataSource = ds
            ' Clearing CurrentCell leaves no cell selected after the grid is rebound.
            dgvRazlikeINV.CurrentCell = Nothing

            poruka_radim(True)
        Catch ex As Exception
            poruka_radim(True)
        End Try

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        PrikaziRazlike()
    End Sub


    Private Sub frmInventuraRazlike_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DataSource is set before DisplayMember and ValueMember, and the default cost centre is
        ' read from the stored DefMT setting; Val turns a non-numeric value into 0.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The maximum is raised first because setting Value above Maximum throws an
        ' ArgumentOutOfRangeException.
        If Date.Now.Year > nudGodina.Maximum Then nudGodina.Maximum = Date.Now.Year
        nudGodina.Value = Date.Now.Year

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Setting SelectedValue in code during Load does not raise SelectionChangeCommitted, so
        ' the count list is loaded the first time the cost-centre list gets focus.
        If cboPriprema.DataSource Is Nothing Then cboMT_SelectionChangeCommitted(sender, e)
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub cboMT_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectionChangeCommitted
        Try
            ' Only counts of this centre with VrstaSkladista 'U' and VrstaInventure 1 are listed,
            ' newest ID first, shown by their date. Errors are ignored, which leaves the earlier
            ' list in place.
            cboPriprema.Text = Nothing
            cboPriprema.DataSource = SelectResult("Select ID, Datum from InventuraG WHERE MT=" & cboMT.SelectedValue & " and VrstaSkladista = 'U' and VrstaInventure = 1 ORDER BY ID DESC")
            cboPriprema.DisplayMember = "Datum"
            cboPriprema.ValueMember = "ID"

        Catch ex As Exception
        End Try
    End Sub

    Public Sub New()

        ' ovaj poziv je potreban dizajneru.
        InitializeComponent()

        ' Dodajte sve inicijalizacije nakon poziva metode InitializeComponent().
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static setting, so this localizer applies to every DevExpress
        ' editor in the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
