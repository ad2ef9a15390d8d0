' Copies the selected invoice line from the dgvRacuni grid into the item editors and optionally
' shows the article's stock. It also wires the quantity and price editors so that focus selects
' their text, Enter acts as Tab, and leaving the field recalculates the line through
' IzracunajStavku. NađiArtikl_Vaga splits a 13-character scale barcode into an article code and a
' quantity. With Option Strict Off, cell values and strings are converted implicitly into the
' Decimal values of the numeric editors.
Option Strict Off
Option Explicit On
Imports System.data
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Windows Form Designer generated code "
#End Region 

    Private Sub PrikaziStavku()
        ' Any assignment that throws ends the method in the Catch, which reports the error. With no
        ' selected row the method returns at once. The fields not yet reached keep the previous
        ' line's values.
        Try
            With dgvRacuni
                If .SelectedRows.Count = 0 Then Exit Sub
                nudRB.Value = .SelectedRows(0).Cells("BrStavke").Value
                txtEAN.Text = .SelectedRows(0).Cells("EAN").Value
                nudIDArtikla.Value = .SelectedRows(0).Cells("IDArtikla").Value
                txtNazivArtikla.Text = .SelectedRows(0).Cells("NazivArtikla").Value
                ' Prefixing "" turns an empty cell into an empty string for the text box.
                txtOpis.Text = "" & .SelectedRows(0).Cells("Napomena").Value
                nudKolicina.Value = .SelectedRows(0).Cells("Kolicina").Value
                nudIznosPDV.Value = .SelectedRows(0).Cells("PDVIznos").Value
                nudStopa.Value = .SelectedRows(0).Cells("PDV_P").Value
                nudRabatPosto.Value = .SelectedRows(0).Cells("Rabat").Value
                nudRabatIznos.Value = .SelectedRows(0).Cells("RabatIznos").Value
                nudVPC.Value = .SelectedRows(0).Cells("VPC").Value
                nudFakturna.Value = .SelectedRows(0).Cells("FakturnaCijena").Value
                nudAmbalaza.Value = .SelectedRows(0).Cells("Ambalaza").Value
                txtJMJ.Text = "" & .SelectedRows(0).Cells("JMJ").Value
                ' These editors are given strings, so an empty cell becomes "", which cannot
                ' convert to Decimal and ends in the Catch.
                nudMarzaP.Value = "" & .SelectedRows(0).Cells("Marza").Value
                nudMarzaKn.Value = "" & .SelectedRows(0).Cells("MarzaIznos").Value
                nudNC.Value = "" & .SelectedRows(0).Cells("NC").Value
                nudMPC.Value = "" & .SelectedRows(0).Cells("MPC").Value
                nudPDVID.Value = "" & .SelectedRows(0).Cells("PDVID").Value
                nudPPID.Value = "" & .SelectedRows(0).Cells("PPID").Value
                nudPPStopa.Value = "" & .SelectedRows(0).Cells("PPStopa").Value
                nudIznosPP.Value = "" & .SelectedRows(0).Cells("PPIznos").Value
                ' GetSetting reads the VB application setting and returns "0" when it is absent,
                ' so stock is shown only when the setting is exactly "1".
                If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                    Dim T As Decimal
                    ' Stock is asked for the location in cboMT up to the last second of the
                    ' document date, so the whole day's movements count.
                    T = 0 : T = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                    lblZaliha.Text = T
                End If
            End With
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Private Sub nudKolicina_GotFocus(sender As Object, e As EventArgs) Handles nudKolicina.GotFocus
        ' Selecting all the text lets typing replace the value instead of adding to it.
        nudKolicina.Select(0, Len(nudKolicina.Text))
    End Sub
    Private Sub nudKolicina_KeyDown(sender As Object, e As KeyEventArgs) Handles nudKolicina.KeyDown
        ' Enter is turned into Tab, which moves focus on, fires LostFocus and so recalculates the
        ' line.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudKolicina_LostFocus(sender As Object, e As EventArgs) Handles nudKolicina.LostFocus
        IzracunajStavku()
    End Sub
    Private Sub nudKolicina_ValueChanged(sender As Object, e As EventArgs) Handles nudKolicina.ValueChanged

    End Sub
    Private Sub nudVPC_GotFocus(sender As Object, e As EventArgs) Handles nudVPC.GotFocus
        nudVPC.Select(0, Len(nudVPC.Text))
    End Sub
    Private Sub nudVPC_KeyDown(sender As Object, e As KeyEventArgs) Handles nudVPC.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub
    Private Sub nudVPC_LostFocus(sender As Object, e As EventArgs) Handles nudVPC.LostFocus
        IzracunajStavku()
    End Sub
    Private Sub nudVPC_ValueChanged(sender As Object, e As EventArgs) Handles nudVPC.ValueChanged
        ' Any change to VPC clears IzracunatoDevizno, including the change made when PrikaziStavku
        ' loads a line.
        IzracunatoDevizno = False
    End Sub
    Private Sub txtEAN_GotFocus(sender As Object, e As EventArgs) Handles txtEAN.GotFocus

    End Sub
    Private Sub NađiArtikl_Vaga()
        ' Only codes of exactly 13 characters are read as scale barcodes.
        If Len(txtEAN.Text) <> 13 Then Exit Sub
        ' The descending text sort puts a longer prefix such as "21" before "2", so the longer
        ' match wins.
        Dim dt As DataTable : dt = modSmartOffice.SelectResult("Select * from Vaga order by Flag DESC", Nothing, True)
        If dt.Rows.Count > 0 Then
            Dim Start As Integer, l As Integer, zs As Integer : Start = 0 : l = 0 : zs = 0
            Dim I As Integer
            ' The loop stops at the first match, so the shortened txtEAN text is not compared again.
            For I = Start To dt.Rows.Count - 1
                If dt.Rows(I)("Flag") = Mid(txtEAN.Text, 1, Len(dt.Rows(I)("Flag"))) Then
                    l = Len(dt.Rows(I)("Flag"))
                    zs = dt.Rows(I)("ZnamSifre")
                    ' With Flag "2" (l = 1) and ZnamSifre 5, the code "2123450012348" gives Mid
                    ' from 7 for 6 characters, "001234", so the quantity is 1.234. The last
                    ' character is never read.
                    nudKolicina.Value = Convert.ToInt64(Mid(txtEAN.Text, l + zs + 1, 12 - l - zs)) / 1000
                    ' For the same example, the text becomes "12345", the five characters after
                    ' the prefix.
                    txtEAN.Text = Mid(txtEAN.Text, l + 1, zs)
                    Exit For
                End If
            Next
        End If
    End Sub

End Class
