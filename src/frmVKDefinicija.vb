''' <summary>
''' Edits the booking definitions stored in dbo.VanjskaKnjizenja for the type and document kind
''' chosen in cboTipVK and cboVRD. Load fills the combo lists from lookup tables and then calls
''' GridFilaj, which binds the grid to the rows matching both selections. Grid edits go through
''' BeforeRowUpdate into AzurDefiniciju. That method inserts or updates the active row over
''' myConnection and then reloads through GridFilaj. Deletions go through BeforeRowsDeleted. A new
''' type name is typed after Button1 and enters the type list through btn_spremi, and later add-rows
''' take it as their type.
''' </summary>
Public Class frmVKDefinicija

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' The back colour is whatever mod_style.postavi_boje returns for this form.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this localizer applies to every
        ' DevExpress editor in the process, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub frmVKDefinicija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only types that already have rows are listed, so a new type appears only after
        ' btn_spremi adds it by hand.
        Dim Dt As DataTable = SelectResult("SELECT DISTINCT tip_vanjskog_knjizenja as NazivTipa FROM dbo.VanjskaKnjizenja", Nothing, True)
        cboTipVK.DataSource = Dt
        cboTipVK.DisplayMember = "NazivTipa"
        cboTipVK.ValueMember = "NazivTipa"

        Dim dtVRD As DataTable = SelectResult("select vk_vrste_dok,vk_opis_vd,naziv_datoteke from vkvrstedok", Nothing, True)
        cboVRD.DataSource = dtVRD
        cboVRD.DisplayMember = "vk_opis_vd"
        cboVRD.ValueMember = "vk_vrste_dok"
        ' Choosing the first kind lets cboVRD_SelectedIndexChanged fill txtDatoteke and, when a
        ' type is selected, the grid.
        If dtVRD.Rows.Count > 0 Then cboVRD.SelectedIndex = 0

        ' The part from config adds a placeholder row (id -1, empty value) ahead of the real
        ' values, one for each row config holds.
        Dim dtVKV As DataTable = SelectResult("select -1 id,'' vk_vrijednost_polja,'' vk_opis_vrijednosti from config union all select id,vk_vrijednost_polja,vk_opis_vrijednosti from VKvrijednosti", Nothing, True)

        ' The -1 placeholder matches the vrsta_placanja default that gridShema_AfterRowInsert
        ' gives new rows. Only payment types with aktivno=1 are listed.
        Dim dtSVP As DataTable = SelectResult("select -1 id,'Sve vrste plaćanja' naziv from config union all select id,naziv from vrsteplacanja where aktivno=1", Nothing, True)

        ' The value bound below is the id, not the rate. AzurDefiniciju looks the rate up
        ' separately when a row is saved.
        Dim dtST As DataTable = SelectResult("select -1 id,0 stopa,'Svi PDV-ovi' naziv from config union all select id,stopa,naziv from PoreziPDV ", Nothing, True)
        ' MT 0 is the placeholder here and is also the default that gridShema_AfterRowInsert gives
        ' new rows.
        Dim dtMT As DataTable = SelectResult("select 0 MT,'Sva MT' NazivMT from config union all select MT,NazivMT from MT ", Nothing, True)

        ' Yields the two sign choices, "+" and "-", given one row in config; "+" is the new-row
        ' default.
        Dim DTMETA As DataTable = SelectResult("select '+' predznak from config union all select '-' predznak from config ", Nothing, True)

        ' combo_duguje and combo_potrazuje are both backed by the one table dtVKV, placeholder row
        ' included.
        combo_duguje.DataSource = dtVKV
        combo_duguje.DisplayMember = "vk_vrijednost_polja"
        combo_duguje.ValueMember = "vk_vrijednost_polja"

        combo_potrazuje.DataSource = dtVKV
        combo_potrazuje.DisplayMember = "vk_vrijednost_polja"
        combo_potrazuje.ValueMember = "vk_vrijednost_polja"

        comboVP.DataSource = dtSVP
        comboVP.DisplayMember = "naziv"
        comboVP.ValueMember = "id"

        comboPDV.DataSource = dtST
        comboPDV.DisplayMember = "naziv"
        comboPDV.ValueMember = "id"

        comboMT.DataSource = dtMT
        comboMT.DisplayMember = "NazivMT"
        comboMT.ValueMember = "MT"

        comboPredznak.DataSource = DTMETA
        comboPredznak.DisplayMember = "predznak"
        comboPredznak.ValueMember = "predznak"

        ' GridFilaj calls SelectedValue.ToString on both combos, so it runs only when both lists
        ' have rows.
        If Dt.Rows.Count > 0 And dtVRD.Rows.Count > 0 Then GridFilaj()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboVRD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVRD.SelectedIndexChanged
        ' The kind is read again from vkvrstedok rather than from dtVRD. Quotes are doubled so a
        ' value containing ' stays inside the SQL string literal.
        Dim dt As DataTable = SelectResult("select naziv_datoteke from vkvrstedok where vk_vrste_dok='" & cboVRD.SelectedValue.ToString.Replace("'", "''") & "'", Nothing, True)
        If dt.Rows.Count > 0 Then
            ' A DBNull file name shows as an empty text box.
            txtDatoteke.Text = If(IsDBNull(dt.Rows(0).Item("naziv_datoteke")), "", dt.Rows(0).Item("naziv_datoteke"))
            ' The grid is reloaded only when a type is selected, since GridFilaj reads
            ' cboTipVK.SelectedValue.
            If cboTipVK.SelectedValue IsNot Nothing Then GridFilaj()
        Else
            txtDatoteke.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Loads the rows whose type and document kind equal the two combo values, with quotes doubled
    ''' in both. Rebinding DataSource makes the grid raise InitializeLayout again.
    ''' </summary>
    Private Sub GridFilaj()
        Dim DtKNJ As DataTable = SelectResult("select * from vanjskaknjizenja where tip_vanjskog_knjizenja='" & cboTipVK.SelectedValue.ToString.Replace("'", "''") & "' and vrsta_dok='" & cboVRD.SelectedValue.ToString.Replace("'", "''") & "'", Nothing, True)
        gridShema.DataSource = DtKNJ
        gridShema.Refresh()
    End Sub
    ''' <summary>
    ''' Shows the box for a new type name and binds the grid to rows with an empty type for the
    ''' current kind. That usually leaves only the add-row, where rows for the new type are entered.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtNoviTip.Visible = True
        Dim DtKNJ As DataTable = SelectResult("select * from vanjskaknjizenja where tip_vanjskog_knjizenja='' and vrsta_dok='" & cboVRD.SelectedValue.ToString.Replace("'", "''") & "'", Nothing, True)
        gridShema.DataSource = DtKNJ
        gridShema.Refresh()


    End Sub

    Private Sub btn_spremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_spremi.Click
        ' Definitions may only be added on the main database; elsewhere the user gets a message
        ' and nothing changes.
        If OvaBaza.IsGlavna = False Then
            Poruka(ml_string(3287, "MATIČNI PODACI SE DEFINIRAJU NA GLAVNOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Needs the box opened by Button1 and a non-empty name; otherwise the message below is
        ' shown.
        If txtNoviTip.Visible = True And txtNoviTip.TextLength > 0 Then
            txtNoviTip.Visible = False
            ' The typed name (quotes doubled) becomes the first list entry and is then selected at
            ' index 0. It is not stored anywhere until a row with that type is saved. After the
            ' box is cleared, gridShema_AfterRowInsert takes the type from this selection.
            Dim Dt As DataTable = SelectResult("select '" & txtNoviTip.Text.Replace("'", "''") & "' as NazivTipa from Config union all SELECT DISTINCT tip_vanjskog_knjizenja as NazivTipa FROM dbo.VanjskaKnjizenja", Nothing, True)
            cboTipVK.DataSource = Dt
            cboTipVK.DisplayMember = "NazivTipa"
            cboTipVK.ValueMember = "NazivTipa"
            cboTipVK.SelectedIndex = 0
            txtNoviTip.Text = ""
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5826, "Nije upisan naziv novog tipa knjiženja !!"), ml_string(5827, "Definicija vrste knjiženja"), MessageBoxButtons.OK)
        End If

    End Sub

    Private Sub gridShema_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles gridShema.InitializeLayout
        ' The key column is read-only, because the INSERT in AzurDefiniciju omits id_knjizenje and
        ' leaves its value to the database.
        e.Layout.Bands(0).Columns("id_knjizenje").CellActivation = Infragistics.Win.UltraWinGrid.Activation.Disabled
        ' A fixed add-row at the bottom is how new definitions are entered. AzurDefiniciju
        ' recognises it through IsAddRow.
        e.Layout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.FixedAddRowOnBottom
        e.Layout.Override.TemplateAddRowAppearance.BackColor = Color.FromArgb(245, 250, 255)
        e.Layout.Override.TemplateAddRowAppearance.ForeColor = SystemColors.GrayText
        e.Layout.Override.AddRowAppearance.BackColor = Color.LightYellow
        e.Layout.Override.AddRowAppearance.ForeColor = Color.Blue
        e.Layout.Override.SpecialRowSeparator = Infragistics.Win.UltraWinGrid.SpecialRowSeparator.TemplateAddRow
        e.Layout.Override.SpecialRowSeparatorAppearance.BackColor = SystemColors.Control
        e.Layout.Override.TemplateAddRowPromptAppearance.ForeColor = Color.Maroon
        e.Layout.Override.TemplateAddRowPromptAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        e.Layout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        e.Layout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill

    End Sub

    Private Sub gridShema_BeforeRowUpdate(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CancelableRowEventArgs) Handles gridShema.BeforeRowUpdate
        ' AzurDefiniciju works on the grid's active row, not on e.Row, and never sets e.Cancel.
        AzurDefiniciju(sender, False)
    End Sub
    Private Sub gridShema_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles gridShema.BeforeRowsDeleted
        ' The grid's own prompt is turned off and replaced by the Yes/No question below. Answering
        ' No cancels the deletion.
        e.DisplayPromptMsg = False
        If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5828, "Želite li izbisati stavku "), ml_string(5829, "Usluge"), MessageBoxButtons.YesNo) = DialogResult.Yes Then
            Dim ids As New List(Of Integer)
            For Each r As Infragistics.Win.UltraWinGrid.UltraGridRow In e.Rows
                ' The loop skips the add-row and rows with a null id, which exist only in the
                ' grid. It also skips the active row, because that row is deleted through
                ' AzurDefiniciju afterwards.
                If Not r.IsAddRow AndAlso Not r Is gridShema.ActiveRow AndAlso Not IsDBNull(r.Cells("id_knjizenje").Value) Then ids.Add(r.Cells("id_knjizenje").Value)
            Next
            ' Each id is deleted with its own parameterised command. If one fails, the grid
            ' deletion is cancelled, but deletes that already ran in this loop remain in the
            ' database.
            Try
                For Each delId As Integer In ids
                    Dim cmdDel As New System.Data.SqlClient.SqlCommand("DELETE from dbo.VanjskaKnjizenja where id_knjizenje=@id", myConnection)
                    cmdDel.Parameters.AddWithValue("@id", delId)
                    cmdDel.ExecuteNonQuery()
                Next
            Catch exDel As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(exDel.Message, ml_string(5827, "Definicija vrste knjiženja"), MessageBoxButtons.OK)
                e.Cancel = True
                Exit Sub
            End Try
            ' Deletes the active row by id and reloads the grid. When the active row is not among
            ' the deleted rows, no reload happens here.
            If Array.IndexOf(e.Rows, gridShema.ActiveRow) >= 0 Then AzurDefiniciju(sender, True)
        Else
            e.Cancel = True
        End If

    End Sub
    ''' <summary>
    ''' With _brisi False, the active row is written as an INSERT when it is the add-row (id 0) and
    ''' as an UPDATE by id otherwise. With _brisi True it is deleted by id. The grid is reloaded
    ''' after each of these.
    ''' </summary>
    Private Sub AzurDefiniciju(ByVal sender As Object, ByVal _brisi As Boolean)
        Dim grid As Infragistics.Win.UltraWinGrid.UltraGrid = DirectCast(sender, Infragistics.Win.UltraWinGrid.UltraGrid)
        Dim activeCell As Infragistics.Win.UltraWinGrid.UltraGridCell = grid.ActiveCell
        Dim rv3 As Infragistics.Win.UltraWinGrid.UltraGridRow = grid.ActiveRow
        Dim id As Integer = 0
        Dim comm As New System.Data.SqlClient.SqlCommand
        Dim sql As String = ""
        Dim nStopa As Decimal = 0
        If rv3.IsAddRow Then
            id = 0
        Else
            id = rv3.Cells("id_knjizenje").Value()
        End If
        ' Any failure is reported to the user, and the grid is then not reloaded.
        Try
            If Not _brisi Then
                ' A nonzero porez_id fetches the rate from PoreziPDV. For the -1 placeholder, no
                ' row is expected, so nStopa stays 0 (for example, porez_id -1 gives stopa_poreza
                ' 0).
                If rv3.Cells("porez_id").Value <> 0 Then
                    Dim dtX As DataTable = SelectResult("Select stopa from PoreziPDV where id=" & rv3.Cells("porez_id").Value, Nothing, True)
                    If Not dtX Is Nothing Then
                        If dtX.Rows.Count > 0 Then nStopa = dtX.Rows(0).Item("stopa")
                    End If
                End If
                ' Only the INSERT sets tip_vanjskog_knjizenja and vrsta_dok. The UPDATE leaves
                ' both unchanged, so editing a row never moves it to another type or kind.
                If id = 0 Then
                    sql = "INSERT INTO dbo.VanjskaKnjizenja ( tip_vanjskog_knjizenja ,vrsta_dok ,konto ,duguje ,potrazuje ,vrsta_temeljnice ,sifra_knjige ,opis_knjizenja ,vrsta_poreza ,stopa_poreza ,predznak ,porez_id ,vrsta_placanja ,vrsta_obveznika ,vrsta_robe ,bez_kupca , MT) VALUES (" & _
                    "@tip_vanjskog_knjizenja,@vrsta_dok,@konto,@duguje,@potrazuje,@vrsta_temeljnice,@sifra_knjige,@opis_knjizenja,@vrsta_poreza,@stopa_poreza,@predznak,@porez_id," & _
                    "@vrsta_placanja,@vrsta_obveznika,@vrsta_robe,@bez_kupca,@MT)"
                    comm.Parameters.AddWithValue("@tip_vanjskog_knjizenja", rv3.Cells("tip_vanjskog_knjizenja").Text())
                    comm.Parameters.AddWithValue("@vrsta_dok", rv3.Cells("vrsta_dok").Text())
                    ' The INSERT takes vrsta_obveznika from the cell text, while the UPDATE below
                    ' takes the cell value.
                    comm.Parameters.AddWithValue("@vrsta_obveznika", rv3.Cells("vrsta_obveznika").Text())
                Else
                    sql = "UPDATE dbo.VanjskaKnjizenja SET konto=@konto," & _
                    "duguje=@duguje," & _
                    "potrazuje=@potrazuje," & _
                    "vrsta_temeljnice=@vrsta_temeljnice," & _
                    "sifra_knjige=@sifra_knjige," & _
                    "opis_knjizenja=@opis_knjizenja," & _
                    "vrsta_poreza=@vrsta_poreza," & _
                    "stopa_poreza=@stopa_poreza," & _
                    "predznak=@predznak," & _
                    "porez_id=@porez_id," & _
                    "vrsta_placanja=@vrsta_placanja," & _
                    "vrsta_obveznika=@vrsta_obveznika," & _
                    "vrsta_robe=@vrsta_robe," & _
                    "bez_kupca=@bez_kupca," & _
                    "MT=@MT " & _
                    "where id_knjizenje=" & id
                    comm.Parameters.AddWithValue("@vrsta_obveznika", rv3.Cells("vrsta_obveznika").Value())
                End If
                ' These parameters serve both statements. SqlClient binds them by name, so the
                ' order of the Add calls does not matter.
                comm.Parameters.AddWithValue("@konto", rv3.Cells("konto").Text())
                comm.Parameters.AddWithValue("@duguje", rv3.Cells("duguje").Text())
                comm.Parameters.AddWithValue("@potrazuje", rv3.Cells("potrazuje").Text())
                comm.Parameters.AddWithValue("@vrsta_temeljnice", rv3.Cells("vrsta_temeljnice").Text())
                comm.Parameters.AddWithValue("@sifra_knjige", rv3.Cells("sifra_knjige").Text())
                comm.Parameters.AddWithValue("@opis_knjizenja", rv3.Cells("opis_knjizenja").Text())
                comm.Parameters.AddWithValue("@vrsta_poreza", rv3.Cells("vrsta_poreza").Text())
                comm.Parameters.AddWithValue("@stopa_poreza", nStopa)
                comm.Parameters.AddWithValue("@predznak", rv3.Cells("predznak").Text())
                comm.Parameters.AddWithValue("@porez_id", rv3.Cells("porez_id").Value())
                comm.Parameters.AddWithValue("@vrsta_placanja", rv3.Cells("vrsta_placanja").Value())
                comm.Parameters.AddWithValue("@vrsta_robe", rv3.Cells("vrsta_robe").Text())
                ' The checkbox value is stored as 1 or 0.
                comm.Parameters.AddWithValue("@bez_kupca", If(rv3.Cells("bez_kupca").Value = True, 1, 0))
                comm.Parameters.AddWithValue("@MT", rv3.Cells("MT").Value())
            Else
                ' An unsaved add-row has no database row, so sql stays empty. Nothing then runs,
                ' but the grid is still reloaded.
                If id <> 0 Then
                    sql = "DELETE from dbo.VanjskaKnjizenja where id_knjizenje=" & id
                End If
            End If
            comm.CommandText = sql
            comm.Connection = myConnection
            If sql <> "" Then comm.ExecuteNonQuery()
            ' Reloading drops any unsaved grid state and shows the id the database gave a new row.
            GridFilaj()
        Catch expl As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(expl.Message, ml_string(5827, "Definicija vrste knjiženja"), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Sub gridShema_AfterRowInsert(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.RowEventArgs) Handles gridShema.AfterRowInsert
        ' A name still in txtNoviTip wins as the type; otherwise the selected type is used. The
        ' other defaults match the placeholder rows of the lookup lists: -1 for tax and payment,
        ' MT 0, sign "+".
        e.Row.Cells("tip_vanjskog_knjizenja").Value = If(txtNoviTip.Text <> "", txtNoviTip.Text, cboTipVK.SelectedValue)
        e.Row.Cells("vrsta_dok").Value = cboVRD.SelectedValue
        e.Row.Cells("porez_id").Value = -1
        e.Row.Cells("vrsta_placanja").Value = -1
        e.Row.Cells("bez_kupca").Value = True
        e.Row.Cells("predznak").Value = "+"
        e.Row.Cells("MT").Value = 0
    End Sub
End Class
