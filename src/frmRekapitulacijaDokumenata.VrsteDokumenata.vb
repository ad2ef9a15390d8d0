Imports DevExpress.XtraEditors

Partial Public Class frmRekapitulacijaDokumenata
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When the wholesale-invoice option becomes checked, the combo is relabelled for customers,
    ''' shown, refilled through NapuniKupce and enabled. CheckedChanged also fires when the button
    ''' loses its check, and that branch only disables the combo, leaving its visibility and
    ''' contents as they were. The customer list is reloaded on every selection, not cached.
    ''' </summary>
    Private Sub rbVPRacuni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbVPRacuni.CheckedChanged
        If rbVPRacuni.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Text = ml_string(631, "Kupac:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            NapuniKupce()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the wholesale-invoice handler: becoming checked shows, refills and enables
    ''' the customer combo; losing the check only disables it.
    ''' </summary>
    Private Sub rbOtpremnice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOtpremnice.CheckedChanged

        If rbOtpremnice.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Text = ml_string(631, "Kupac:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            NapuniKupce()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same customer-combo pattern as the two handlers above, applied to the offers option.
    ''' </summary>
    Private Sub rbPonude_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPonude.CheckedChanged
        If rbPonude.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Text = ml_string(631, "Kupac:")
            lblKupacDobav.Visible = True
            cboDobavljac.Visible = True
            NapuniKupce()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Copies every row of the recapitulation grid into a new five-column table and shows it in the
    ''' inter-warehouse mapping window as its header grid.
    ''' </summary>
    Private Sub btnMedjuIzlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMedjuIzlaz.Click
        ' Runs only when the grid has rows, the incoming inter-warehouse option is selected and
        ' the only-unconcluded filter is off. The same checkbox also disables the detailed-print
        ' button.
        If dgvRekapitulacija.RowCount = 0 Or Not rbMedjusklU.Checked Or chkSamoNezakljuceni.Checked = True Then Exit Sub
        ' The table's column names and types are fixed here, and the mapping window's grid
        ' receives exactly this layout.
        Dim DTulaz As New DataTable
        Dim DCidulaz, DCBrojulaz As DataColumn, DCDatumulaz As DataColumn
        Dim DCNazivulaz As DataColumn, DCIznosulaz As DataColumn
        DCidulaz = New DataColumn("IDUlaz", GetType(Long))
        DCBrojulaz = New DataColumn("BrojUlaz", GetType(Long))
        DCDatumulaz = New DataColumn("DatumUlaz", GetType(DateTime))
        DCNazivulaz = New DataColumn("NazivUlaz", GetType(String))
        DCIznosulaz = New DataColumn("IznosUlaz", GetType(Decimal))
        DTulaz.Columns.Add(DCidulaz)
        DTulaz.Columns.Add(DCBrojulaz)
        DTulaz.Columns.Add(DCDatumulaz)
        DTulaz.Columns.Add(DCNazivulaz)
        DTulaz.Columns.Add(DCIznosulaz)
        Dim DRulaz As DataRow

        Try
            ' The grid must contain the IDDokumenta, BrojDokumenta, Datum, Naziv and Iznos
            ' columns. A missing column, or a value that cannot be stored in the target column
            ' type, throws and is reported by the Catch below.
            For i As Integer = 0 To dgvRekapitulacija.RowCount - 1
                DRulaz = DTulaz.NewRow()
                DRulaz.Item("IDUlaz") = dgvRekapitulacija.Rows(i).Cells("IDDokumenta").Value
                DRulaz.Item("BrojUlaz") = dgvRekapitulacija.Rows(i).Cells("BrojDokumenta").Value
                DRulaz.Item("DatumUlaz") = dgvRekapitulacija.Rows(i).Cells("Datum").Value
                DRulaz.Item("NazivUlaz") = dgvRekapitulacija.Rows(i).Cells("Naziv").Value
                DRulaz.Item("IznosUlaz") = dgvRekapitulacija.Rows(i).Cells("Iznos").Value
                DTulaz.Rows.Add(DRulaz)
            Next i
            ' The table is bound before ShowDialog, so the modal window opens with the rows
            ' already loaded. The window is reached through its default form instance.
            frmMedjuskladisniceMap.dgvGlavaUlaz.DataSource = DTulaz
            ' Any exception while copying the rows or showing the window is caught and its message
            ' is shown to the user.
            frmMedjuskladisniceMap.ShowDialog()
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A double-click prints or previews the selected document, and the selected document-type
    ''' option decides which call is made.
    ''' </summary>
    Private Sub dgvRekapitulacija_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvRekapitulacija.DoubleClick
        ' The box flag is True for the consignment and trade modes and False otherwise. It starts
        ' False, so it also stays False when none of the three mode buttons is checked.
        Dim PrikaziKutija As Boolean = False
        If rbKonsignacija.Checked = True Then
            PrikaziKutija = True
        ElseIf rbTrgovina.Checked Then
            PrikaziKutija = True
        ElseIf rbUgostiteljstvo.Checked Then
            PrikaziKutija = False
        End If
        ' Only the first selected row is used, and nothing happens without a selection.
        If dgvRekapitulacija.SelectedRows.Count = 0 Then Exit Sub
        ' Each document-type option passes its own numeric type code as the second argument of
        ' IspisDokumenta. The fourth argument always carries the consignment state, separately
        ' from the box flag. If no listed option is checked, the double-click does nothing.
        If rbPrimke.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 1, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbOtpisi.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 5, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbMedjusklU.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 3, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbMedjusklI.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 4, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbPovrati.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 6, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbOtpremnice.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 9, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbSastavnice.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 10, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbPonude.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 11, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbZapisnik.Checked Then
            modSmartOffice.IspisDokumenta(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value), 12, PrikaziKutija, rbKonsignacija.Checked)
        ElseIf rbVPRacuni.Checked Then
            ' Wholesale invoices are printed by a separate routine that takes only the document
            ' ID.
            IspisVPRacun(CLng(dgvRekapitulacija.SelectedRows(0).Cells("IDDokumenta").Value))
        End If

    End Sub

    Private Sub dgvRekapitulacija_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvRekapitulacija.CellContentClick

    End Sub

    Private Sub rbUgostiteljstvo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUgostiteljstvo.CheckedChanged

    End Sub

    ''' <summary>
    ''' These Click handlers tie the record option's visibility to which mode button was clicked.
    ''' The consignment handler further down also changes rbZapisnik's visibility.
    ''' </summary>
    Private Sub rbTrgovina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbTrgovina.Click
        If rbTrgovina.Checked = True Then
            rbZapisnik.Visible = True
        Else
            rbZapisnik.Visible = False
        End If
    End Sub

    Private Sub rbUgostiteljstvo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUgostiteljstvo.Click
        If rbUgostiteljstvo.Checked = True Then
            rbZapisnik.Visible = False
        Else
            rbZapisnik.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' This handler has no Checked test, so it hides the customer label and combo both when
    ''' inventories become selected and when they are deselected.
    ''' </summary>
    Private Sub rbInventure_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInventure.CheckedChanged
        lblMT.Text = ml_string(55, "Mjesto troška:")
        lblKupacDobav.Visible = False
        cboDobavljac.Visible = False
    End Sub

    ''' <summary>
    ''' It acts only when the record option becomes checked; losing the check changes nothing here.
    ''' </summary>
    Private Sub rbZapisnik_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbZapisnik.CheckedChanged
        If rbZapisnik.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
        End If
    End Sub

    Private Sub rbSviDokumenti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSviDokumenti.CheckedChanged
    End Sub

    ''' <summary>
    ''' The detailed-print button is hidden while all documents are selected. The consignment
    ''' handler below also writes this button's visibility, and the only-unconcluded checkbox
    ''' controls whether it is enabled.
    ''' </summary>
    Private Sub rbSviDokumenti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbSviDokumenti.Click
        If rbSviDokumenti.Checked = True Then
            btnIspisDetaljni.Visible = False
        Else
            btnIspisDetaljni.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Consignment mode hides seven document-type options and renames the returns option. Leaving
    ''' consignment restores them all and the original caption. Both captions are hard-coded rather
    ''' than passed through ml_string.
    ''' </summary>
    Private Sub rbKonsignacija_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKonsignacija.CheckedChanged
        If rbKonsignacija.Checked = True Then
            rbOtpisi.Visible = False
            rbVPRacuni.Visible = False
            rbZapisnik.Visible = False
            rbPonude.Visible = False
            rbInventure.Visible = False
            rbSastavnice.Visible = False
            rbSviDokumenti.Visible = False
            ' Both branches make the detailed-print button visible.
            btnIspisDetaljni.Visible = True
            rbPovrati.Text = "Odjava-povrat konsignacije"
        Else
            rbOtpisi.Visible = True
            rbVPRacuni.Visible = True
            rbZapisnik.Visible = True
            rbPonude.Visible = True
            rbInventure.Visible = True
            rbSastavnice.Visible = True
            rbSviDokumenti.Visible = True
            btnIspisDetaljni.Visible = True
            rbPovrati.Text = "Povrati"
        End If
    End Sub

    Private Sub rbKonsignacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbKonsignacija.Click
    End Sub

    ''' <summary>
    ''' Only the button's Enabled state changes here; its visibility is managed by the
    ''' rbSviDokumenti and rbKonsignacija handlers.
    ''' </summary>
    Private Sub chkSamoNezakljuceni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSamoNezakljuceni.CheckedChanged
        If chkSamoNezakljuceni.Checked Then
            btnIspisDetaljni.Enabled = False
        Else
            btnIspisDetaljni.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Issue slips refill and enable the customer combo but keep it and its label hidden.
    ''' </summary>
    Private Sub rbIzdatnice_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbIzdatnice.CheckedChanged
        If rbIzdatnice.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
            NapuniKupce()
            cboDobavljac.Enabled = True
        Else
            cboDobavljac.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' InitializeComponent must run first so that the controls exist before the style module
    ''' colours them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' ovi propertiji su dodani da obojim u zut sve textboxeve, stavljam taj podatak iz modula u modu
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this replaces the message localizer
        ' for every DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' The handler name says RadioButton1, but it is bound to rbKalo. It acts only when that option
    ''' becomes checked, hiding the customer label and combo.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles rbKalo.CheckedChanged
        If rbKalo.Checked = True Then
            lblMT.Text = ml_string(55, "Mjesto troška:")
            lblKupacDobav.Visible = False
            cboDobavljac.Visible = False
        Else
        End If

    End Sub
End Class
