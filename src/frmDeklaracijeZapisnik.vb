' Lets the user pick a cost centre (MT) and a date, lists the ZapisnikS items of the ZapisnikG
' records for that pair in a grid, and prints the ticked items as declarations through a Crystal
' report. btnPrikazi_Click has to run before btnIspis_Click, because printing reads the grid's
' IDArtikla, Naziv, NovaMPC, EAN and JMJ columns that the query fills. Rows are ticked through the
' "Odabir" cell, either one at a time by clicking or all at once with chkOznaciSve. The report
' variant comes from frmVrstaDeklaracije and is shown in the shared frmCR viewer.
Imports System.Data.SqlClient

Public Class frmDeklaracijeZapisnik

    Private Sub frmDeklaracijeZapisnik_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val followed by CLng turns a missing or non-numeric DefMT setting into 0, so the combo
        ' starts on the saved default MT when one exists.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text means typing replaces the current entry instead of appending to
        ' it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so the user can move through the fields with the Enter key.
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Dim c As Integer
        Dim sPom As String

        modSmartOffice.poruka_radim(False, "", "")
        'kreiram DataTable i njegove stupce
        '------------------------------------------------------------------------------------------
        Dim bindReport As New DataTable("dtZap")
        Dim dcNaziv As New DataColumn("Naziv", GetType(String))           'Naziv artikla
        Dim dcMPC As New DataColumn("MPC", GetType(Decimal))            'prodajna cijena
        Dim dcEAN As New DataColumn("EAN", GetType(String))             'EAN
        Dim dcNapomena As New DataColumn("Napomena", GetType(String))           'Napomena
        Dim dcJMJ As New DataColumn("JMJ", GetType(String))           'JMJ


        ' Every report variant below receives this same table, so all of them work from these five
        ' columns.
        bindReport.Columns.AddRange(New DataColumn() {dcNaziv, dcMPC, dcEAN, dcNapomena, dcJMJ})

        If dgvDeklaracijeZapisnik.RowCount > 0 Then

            For c = 0 To dgvDeklaracijeZapisnik.RowCount - 1
                ' Unticked rows fall through to NextZapisnik without producing a report row.
                If dgvDeklaracijeZapisnik.Rows(c).Cells.Item("Odabir").Value = True Then
                    sPom = ""
                    ' The sort on Godina DESC and then Broj DESC puts the newest calculation for
                    ' the article in row 0. For example, with 12 / 2023 and 3 / 2024, row 0 is 3 /
                    ' 2024.
                    Dim dtPom As DataTable = SelectResult("Select Broj,Godina from KalkulacijeG inner join KalkulacijeS on KalkulacijeG.ID=KalkulacijeS.ID where KalkulacijeS.IDArtikla=" & dgvDeklaracijeZapisnik.Rows(c).Cells.Item("IDArtikla").Value & " order by Godina DESC, Broj DESC", Nothing, True)
                    ' A ticked article that never appears on a calculation is left out of the
                    ' printout without any message.
                    If dtPom.Rows.Count = 0 Then GoTo NextZapisnik
                    ' The note reads like "Kalk. 3 / 2024", using the translated prefix from
                    ' ml_string.
                    sPom = MLString.ml_string(3696, "Kalk. ") & dtPom.Rows(0).Item("Broj") & " / " & dtPom.Rows(0).Item("Godina")
                    Dim NewArtikl As DataRow = bindReport.NewRow
                    NewArtikl.Item("Naziv") = dgvDeklaracijeZapisnik.Rows(c).Cells.Item("Naziv").Value
                    ' The declaration shows the new retail price from the record, not StaraMPC.
                    NewArtikl.Item("MPC") = dgvDeklaracijeZapisnik.Rows(c).Cells.Item("NovaMPC").Value
                    NewArtikl.Item("EAN") = dgvDeklaracijeZapisnik.Rows(c).Cells.Item("EAN").Value
                    NewArtikl.Item("Napomena") = sPom
                    NewArtikl.Item("JMJ") = LCase(dgvDeklaracijeZapisnik.Rows(c).Cells.Item("JMJ").Value)
                    bindReport.Rows.Add(NewArtikl)
                End If
NextZapisnik:
            Next
        End If
        ' Case 0, or any value not listed, opens no report, and the table built above is
        ' discarded.
        Select Case frmVrstaDeklaracije.VrstaDeklaracije(False)
            Case 0
            Case 1      'Verzija I
                Dim rpt As New rptDeklaracije
                rpt.SetDataSource(bindReport)
                frmCR.CrystalReportViewer1.ReportSource = rpt
                frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
                frmCR.Show()
            Case 2      'Verzija II
                Dim rpt As New rptDeklaracije1
                rpt.SetDataSource(bindReport)
                frmCR.CrystalReportViewer1.ReportSource = rpt
                frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
                frmCR.Show()
            Case 3      'Verzija III
                Dim rpt As New rptDeklaracije3
                rpt.SetDataSource(bindReport)
                frmCR.CrystalReportViewer1.ReportSource = rpt
                rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
                frmCR.Show()
            Case 4      'Verzija IV
                Dim rpt As New rptDeklaracije5
                rpt.SetDataSource(bindReport)
                frmCR.CrystalReportViewer1.ReportSource = rpt
                rpt.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
                frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
                frmCR.Show()
        End Select
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Matches items of every ZapisnikG header with the selected MT on that calendar day. The
        ' inner joins drop items that have no matching article or unit. The left join keeps
        ' articles without a main EAN, and isnull turns their EAN into ''. An article with more
        ' than one main EAN would appear once for each one.
        Dim dt As DataTable = modSmartOffice.SelectResult(" SELECT ZapisnikS.IDZapisnika, ZapisnikS.BrStavke, ZapisnikS.IDArtikla, " + " ZapisnikS.Zaliha, ZapisnikS.NC, ZapisnikS.FakturnaCijena, ZapisnikS.Rabat, " + " ZapisnikS.RabatIznos, ZapisnikS.PDVID, ZapisnikS.PDVStopa, ZapisnikS.PDVIznos, " + " ZapisnikS.Ambalaza, ZapisnikS.StaraMPC, ZapisnikS.NovaMPC, " + " isnull(EAN.EAN,'') as EAN, Artikli.Naziv, JMJ.NazivJMJ as JMJ " + " FROM ZapisnikS INNER JOIN " + " Artikli ON ZapisnikS.IDArtikla = Artikli.ID INNER JOIN " + " JMJ ON Artikli.JMJ = JMJ.IDJMJ " + " left join EAN on EAN.IDArtikla=Artikli.ID and ean.GlavniEAN=1 WHERE ZapisnikS.IDZapisnika IN " + " (SELECT ID FROM ZapisnikG " + " WHERE MT = " & cboMT.SelectedValue & " AND Datum = '" & Format(dtpDatum.Value, "yyyy-MM-dd") & "')", Nothing, True)
        ' Rebinding replaces the rows, so any earlier ticks in Odabir are lost.
        dgvDeklaracijeZapisnik.DataSource = dt
    End Sub

    Private Sub dgvDeklaracijeZapisnik_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDeklaracijeZapisnik.CellContentClick
    End Sub

    Private Sub dgvDeklaracijeZapisnik_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDeklaracijeZapisnik.CellEnter
        Try
            If dgvDeklaracijeZapisnik.RowCount = 0 Then Exit Sub
            ' Stock is computed as of 23:59:59 on the chosen date, so all movements of that day
            ' are included. The value is read for the first selected row. If that lookup throws,
            ' the empty Catch leaves lblZaliha showing its previous value.
            Dim Zaliha As Decimal = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), dgvDeklaracijeZapisnik.SelectedRows(0).Cells("IDArtikla").Value)
            lblZaliha.Text = Zaliha
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dgvDeklaracijeZapisnik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDeklaracijeZapisnik.Click
        If dgvDeklaracijeZapisnik.RowCount > 0 Then
            ' A click anywhere on the grid flips the tick on the first selected row.
            If dgvDeklaracijeZapisnik.SelectedRows(0).Cells.Item("Odabir").Value = True Then
                dgvDeklaracijeZapisnik.SelectedRows(0).Cells.Item("Odabir").Value = False
            Else
                dgvDeklaracijeZapisnik.SelectedRows(0).Cells.Item("Odabir").Value = True
            End If
        End If
    End Sub

    Private Sub dgvDeklaracijeZapisnik_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvDeklaracijeZapisnik.KeyDown
    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim c As Integer
        ' The caption switches to the opposite action, and it changes only when the grid has rows
        ' to tick or untick.
        If chkOznaciSve.Checked = True Then
            If dgvDeklaracijeZapisnik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(3695, "Odznači sve artikle")
                For c = 0 To dgvDeklaracijeZapisnik.RowCount - 1
                    dgvDeklaracijeZapisnik.Rows(c).Cells.Item("Odabir").Value = True
                Next
            End If
        Else
            If dgvDeklaracijeZapisnik.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(526, "Označi sve artikle")
                For c = 0 To dgvDeklaracijeZapisnik.RowCount - 1
                    dgvDeklaracijeZapisnik.Rows(c).Cells.Item("Odabir").Value = False
                Next
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Localizer.Active is a static DevExpress setting, so this message localizer applies to
        ' all DevExpress editors in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

End Class
