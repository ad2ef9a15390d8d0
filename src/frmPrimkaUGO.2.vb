Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports System.Globalization.CultureInfo

Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Deklaracije"
#Region "Varijable"
#End Region

#End Region

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPrimkaUGO_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The first Escape only clears a started entry. The form closes only when the EAN field is
        ' already empty.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                nudKolicina.Value = 0
                nudCijena.Value = 0
                nudKolicinaJMJ.Value = 0
                nudCijenaJMJ.Value = 0
                ' Unit share goes back to 1, not 0 like the other fields.
                nudUdioJMJ.Value = 1
                nudRabat.Value = 0
                nudIznos.Value = 0
                nudPDV.Value = 0
                lblNazivArtikla.Text = Nothing
                ' The next line number follows the rows already in the grid.
                nudRB.Value = dgvPrimkaUGO.RowCount + 1
                nudIDArtikla.Value = 0
                ' Clearing the current cell keeps the reset entry from being tied to a selected
                ' row.
                dgvPrimkaUGO.CurrentCell = Nothing
                txtEAN.Select()
                Exit Sub
            End If
            If txtEAN.Text = "" Then Me.Close()
        End If

        If e.KeyCode = Keys.F5 Then
            ' The amount field is disabled until F5 is pressed.
            nudIznos.Enabled = True
            nudIznos.Focus()
            Exit Sub
        End If
        If e.KeyCode = Keys.F2 Then
            btnRabatNaRabat_Click(sender, e)
            Exit Sub
        End If
    End Sub


    Private Sub frmPrimkaUGO_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' User 99999999 sees every location. The grouping collapses duplicate rows from several
        ' MTOper entries for one location.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", , True)

        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = GetSetting("Bratenex", "OM", "DefMT", "0")

        ' An empty result means the fiscal day is not open. The sub then stops, leaving the year,
        ' the date and the visibility of the optional fields unset.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If
        ' The year comes from the fiscal day, not the clock. A day dated 31 December that is still
        ' open after midnight keeps that year, while the document date below takes the current
        ' time.
        Dim Datum As Date = ZBO_Datum(cboMT.SelectedValue)
        nudGodina.Value = Datum.Year
        dtpDatum.Value = Date.Now

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If

        If GetSetting("Bratenex", "OM", "UnosBrutoCijeneUGOPrimka", "0") = "1" Then
            lblCijenaSPDV.Visible = True
            nudCijenaSPDV.Visible = True
        Else
            lblCijenaSPDV.Visible = False
            nudCijenaSPDV.Visible = False
        End If
    End Sub
#Region "Funkcije"

    ''' <summary>
    ''' Returns the highest receipt number for the selected location and year, or 0 when there is
    ''' none. A non-numeric location exits before the query, so the Long default of 0 is returned.
    ''' Any failure in the query also leaves the result at 0.
    ''' </summary>
    Private Function ZadnjaUGOPrimka() As Long
        Dim dt As DataTable
        If Not IsNumeric(cboMT.SelectedValue) Then Exit Function
        Try
            ' Numbering runs separately per location and year and counts only rows whose storage
            ' type is 'U'.
            dt = SelectResult("Select Max(BrojPrimke) as Br from PrimkeG where VrstaSkladista='U' and MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, , True)
            ' Max over no rows gives NULL, so the first receipt of a location's year reads as 0.
            If IsDBNull(dt.Rows(0)("Br")) Then
                ZadnjaUGOPrimka = 0
            Else
                ZadnjaUGOPrimka = dt.Rows(0)("Br")
            End If

            dt = Nothing

        Catch ex As Exception

        End Try
    End Function

#End Region

#Region "Enter"

    ''' <summary>
    ''' These focus handlers select the whole text so typing replaces the old value.
    ''' </summary>
    Private Sub txtDokument_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtDokument.GotFocus
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub

    Private Sub txtPLUID_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub nudKolicina_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicina.GotFocus
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub

    Private Sub nudCijena_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudCijena.GotFocus
        nudCijena.Select(0, Len(nudCijena.Text))
    End Sub

    Private Sub nudUdioJMJ_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudRabat_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudRabat.GotFocus
        nudRabat.Select(0, Len(nudRabat.Text))
    End Sub

#End Region

End Class
