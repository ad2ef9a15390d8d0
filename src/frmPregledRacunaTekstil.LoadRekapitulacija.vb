' Event handlers for a receipt review form. On load, the form fills the location and operator
' combo boxes from the database, then sets the date picker to today. Entering or clicking a header
' row in dgvGlave passes that row's ID to PrikaziStavke, then clears the selection in the stavke
' and placanja grids. The recap button uses the selected location, register and day to query
' payments, then shows them in a Crystal Reports viewer. The Cancel button and the Escape key both
' close the form.
Imports System.Windows.Forms.DataGridView
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads the ID of the first selected header row, so a click with no selected row or a
    ''' non-numeric ID throws, and the empty Catch ignores it.
    ''' </summary>
    Private Sub dgvGlave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGlave.Click
        Try
            PrikaziStavke(CLng(dgvGlave.SelectedRows(0).Cells("ID").Value))
        Catch ex As Exception
        End Try
        ' The two detail grids are cleared even when loading failed, so no detail row looks
        ' preselected.
        dgvStavke.ClearSelection()
        dgvPlacanja.ClearSelection()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnRekapitulacijaRacuna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRekapitulacijaRacuna.Click
        ' The report runs only when DozvolaOK passes for this permission and the current user,
        ' otherwise the handler returns before any query.
        If Not DozvolaOK(TipDozvole.RekapitulacijaRacunaPoNaplatnomMjestu, gUserID, True) Then Exit Sub

        Try
            ' poruka_radim is called with False before the work and with True on failure, and
            ' DoEvents lets the UI repaint before the query blocks.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch
        End Try
        Dim dtRekapitulacijaRacuna As DataTable
        Try
            ' Joins headers to their payments and payment type names, filtered on the selected
            ' location and register values and on Datum across the whole chosen day, from 00:00:00
            ' through 23:59:59, and sorted by receipt number.
            dtRekapitulacijaRacuna = SelectResult(" SELECT MPRGlava.BrRacuna, MPRGlava.Datum, MPRGlava.DatumRacuna, " & _
                    " MPRGlava.Sat, VrstePlacanja.Naziv, MPRPlacanja.Iznos " & _
                    " FROM MPRGlava INNER JOIN " & _
                    " MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                    " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                    " WHERE MPRGlava.mt=" & cboMT.SelectedValue & _
                    " and MprGlava.Kasa=" & cboKasa.SelectedValue & _
                    " and MprGlava.Datum between'" & Format(Me.dtpDatum.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(Me.dtpDatum.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                    " Order by MPRGlava.BrRacuna ", , True)
            Dim rptRekapitulacijaRacuna As New rptRekapitulacijaRacunaPoNaplatnomMjestu
            ' The data source is set before the report is handed to the viewer, and the parameters
            ' are filled afterwards but before Show.
            rptRekapitulacijaRacuna.SetDataSource(dtRekapitulacijaRacuna)
            frmCR.CrystalReportViewer1.ReportSource = rptRekapitulacijaRacuna
            rptRekapitulacijaRacuna.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rptRekapitulacijaRacuna.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rptRekapitulacijaRacuna.SetParameterValue("Tel", mTelefon)
            rptRekapitulacijaRacuna.SetParameterValue("Fax", mFax)
            rptRekapitulacijaRacuna.SetParameterValue("Ziro", mZiro)
            rptRekapitulacijaRacuna.SetParameterValue("MB", mOIB)
            ' Label texts come from ml_string, with a numeric key and a default text.
            rptRekapitulacijaRacuna.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rptRekapitulacijaRacuna.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rptRekapitulacijaRacuna.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rptRekapitulacijaRacuna.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rptRekapitulacijaRacuna.SetParameterValue("MT", cboMT.Text)
            rptRekapitulacijaRacuna.SetParameterValue("NaplatnoMjesto", cboKasa.Text)
            rptRekapitulacijaRacuna.SetParameterValue("StatusDokumenta", ml_string(675, "ZAKLJUČENI RAČUNI"))
            ' FiskalniDatum is the chosen day, while DatumIspisa is the moment of printing.
            rptRekapitulacijaRacuna.SetParameterValue("FiskalniDatum", Format(Me.dtpDatum.Value, "dd.MM.yyyy"))
            rptRekapitulacijaRacuna.SetParameterValue("DatumIspisa", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Adds the app version as Major.Minor.Build, the machine name, the user name and a
            ' timestamp, all separated by commas.
            rptRekapitulacijaRacuna.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & _
                                                      My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & _
                                                      My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & _
                                                      My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' On any failure the viewer is not shown, and an error box appears instead.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5147, "Greška pri prikazu rekapitulacije računa po naplatnom mjestu."), _
                                ml_string(5148, "Pregled rekapitulacija računa po naplatnom mjestu"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmPregledRacunaTekstil_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists only active locations, sorted by name.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT where Aktivan=1 order by NazivMT", , True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default location comes from a stored setting that defaults to "0", and Val turns
        ' non-numeric text into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The location change handler is called directly, so its logic runs for the initial
        ' selection.
        cboMT_SelectedValueChanged(cboMT, EventArgs.Empty)

        cboFilterOperater.DataSource = SelectResult("Select ID,ImeOperatera from Operateri order by ImeOperatera", , True)
        cboFilterOperater.DisplayMember = "ImeOperatera"
        cboFilterOperater.ValueMember = "ID"
        Try
            ' Selects the first operator, and an empty list makes this throw, which is ignored.
            cboFilterOperater.SelectedIndex = 0
        Catch ex As Exception
        End Try
        dtpDatum.Value = Date.Now
    End Sub

    Private Sub cboKasa_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.GotFocus
    End Sub

    Private Sub cboKasa_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboKasa.LostFocus

    End Sub

    Private Sub chkFilterOperater_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterOperater.CheckedChanged
        ' The operator combo is enabled only while the filter box is checked.
        If chkFilterOperater.Checked = True Then
            cboFilterOperater.Enabled = True
        Else
            cboFilterOperater.Enabled = False
        End If
    End Sub

    Private Sub dgvGlave_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGlave.RowEnter
        Try
            ' Uses e.RowIndex, the row being entered, instead of the selection, and swallows
            ' errors just like the Click handler.
            PrikaziStavke(CLng(dgvGlave.Rows(e.RowIndex).Cells("ID").Value))
        Catch ex As Exception
        End Try
        dgvStavke.ClearSelection()
        dgvPlacanja.ClearSelection()
    End Sub

    Private Sub frmPregledRacunaTekstil_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub txtKupac_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKupac.TextChanged

    End Sub

    Public Sub New()
        InitializeComponent()
        ' Colour and localizer are set in the constructor, so they are in place before Load and
        ' before any message box on this form.
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
