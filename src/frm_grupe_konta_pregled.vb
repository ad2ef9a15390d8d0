''' <summary>
''' Shows account groups in two grids, split by vrsta 0 (tab tb_prihodi) and vrsta 1, and does its
''' editing through the default instance of frm_grupe_konta. Both the add and edit paths fill that
''' dialog's fields, set its Tag to the vrsta as "0" or "1", relabel its two account boxes and call
''' ShowDialog, which blocks. After the dialog closes they reload the grids with puni_grid. The edit
''' path then reselects the previously chosen row by its index.
''' </summary>
Public Class frm_grupe_konta_pregled
    Private Sub btn_odustani_Click(sender As System.Object, e As System.EventArgs) Handles btn_odustani.Click
        Close()
    End Sub
    Private Sub btn_novi_Click(sender As System.Object, e As System.EventArgs) Handles btn_novi.Click
        ' Id 0 and empty boxes give the dialog a blank start, since its default instance may still
        ' hold values from an earlier opening.
        frm_grupe_konta.nud_id.Value = 0
        frm_grupe_konta.txt_naziv_konta.Clear()
        frm_grupe_konta.txt_konto_mp_trosak.Clear()
        frm_grupe_konta.txt_konto_vp_zaliha.Clear()

        ' The tab picks the vrsta: tb_prihodi gives Tag "0" and income captions, and any other tab
        ' gives Tag "1" with cost and stock captions.
        If TabControl1.SelectedTab.Name = "tb_prihodi" Then
            frm_grupe_konta.Tag = "0"
            frm_grupe_konta.lbl_konto_mp_trosak.Text = "Konto prihoda MP:"
            frm_grupe_konta.lbl_konto_vp_zaliha.Text = "Konto prihoda VP:"
        Else
            frm_grupe_konta.Tag = "1"
            frm_grupe_konta.lbl_konto_mp_trosak.Text = "Konto troška:"
            frm_grupe_konta.lbl_konto_vp_zaliha.Text = "Konto zalihe:"
        End If

        frm_grupe_konta.ShowDialog()
        ' Runs only after the modal dialog closes, so whatever it saved shows up in the grids.
        puni_grid()
    End Sub
    Private Sub frm_grupe_konta_pregled_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        puni_grid()
    End Sub
    Sub puni_grid()
        ' One query per vrsta, each result table bound straight to its own grid.
        dg_prihodi.DataSource = modSmartOffice.SelectResult("select id, naziv from grupe_konta where vrsta=0", Nothing, True)
        dg_zalihe.DataSource = modSmartOffice.SelectResult("select id, naziv from grupe_konta where vrsta=1", Nothing, True)
    End Sub
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)

        ' Set on every construction of this form, this replaces the active localizer for all
        ' DevExpress editors in the process.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        izmjena()
    End Sub
    Sub izmjena()
        Dim Selekcija_drugog_taba As Data.DataTable = Nothing
        Dim indeks As Integer = -1

        ' This first pass only records the selected row index, and leaves when the current tab's
        ' grid has no selection.
        If TabControl1.SelectedTab.Name = "tb_prihodi" Then
            If dg_prihodi.SelectedRows.Count = 0 Then
                Exit Sub
            Else
                indeks = dg_prihodi.SelectedRows(0).Index
            End If
        Else
            If dg_zalihe.SelectedRows.Count = 0 Then
                Exit Sub
            Else
                indeks = dg_zalihe.SelectedRows(0).Index
            End If
        End If

        If TabControl1.SelectedTab.Name = "tb_prihodi" Then
            frm_grupe_konta.txt_naziv_konta.Clear()
            frm_grupe_konta.nud_id.Value = dg_prihodi.SelectedRows(0).Cells("id_prihoda").Value
            frm_grupe_konta.Tag = "0"
            frm_grupe_konta.lbl_konto_mp_trosak.Text = "Konto prihoda MP:"
            frm_grupe_konta.lbl_konto_vp_zaliha.Text = "Konto prihoda VP:"

            ' Income groups are read from konto_mp and konto_vp, while the stock branch reads
            ' konto_trosak and konto_zaliha into the same two boxes.
            Selekcija_drugog_taba = modSmartOffice.SelectResult("select naziv, konto_mp, konto_vp from grupe_konta where id=" & CInt(dg_prihodi.SelectedRows(0).Cells("id_prihoda").Value), Nothing, True)
            frm_grupe_konta.txt_konto_mp_trosak.Text = Selekcija_drugog_taba.Rows(0).Item("konto_mp")
            frm_grupe_konta.txt_konto_vp_zaliha.Text = Selekcija_drugog_taba.Rows(0).Item("konto_vp")
            frm_grupe_konta.txt_naziv_konta.Text = Selekcija_drugog_taba.Rows(0).Item("naziv")
            frm_grupe_konta.ShowDialog()

            puni_grid()

            ' The highlight is restored by index rather than id, so it lands on the same group
            ' only while the reload keeps row order unchanged.
            dg_prihodi.Rows(indeks).Selected = True

            ' Returning here keeps the stock-tab code below from also running.
            Exit Sub
        End If

        frm_grupe_konta.txt_naziv_konta.Clear()
        frm_grupe_konta.nud_id.Value = dg_zalihe.SelectedRows(0).Cells("id_zalihe").Value
        frm_grupe_konta.Tag = "1"
        frm_grupe_konta.lbl_konto_mp_trosak.Text = "Konto troška:"
        frm_grupe_konta.lbl_konto_vp_zaliha.Text = "Konto zalihe:"

        Selekcija_drugog_taba = modSmartOffice.SelectResult("select naziv, konto_trosak, konto_zaliha from grupe_konta where id=" & CInt(dg_zalihe.SelectedRows(0).Cells("id_zalihe").Value), Nothing, True)
        frm_grupe_konta.txt_konto_mp_trosak.Text = Selekcija_drugog_taba.Rows(0).Item("konto_trosak")
        frm_grupe_konta.txt_konto_vp_zaliha.Text = Selekcija_drugog_taba.Rows(0).Item("konto_zaliha")
        frm_grupe_konta.txt_naziv_konta.Text = Selekcija_drugog_taba.Rows(0).Item("naziv")
        frm_grupe_konta.ShowDialog()

        puni_grid()

        dg_zalihe.Rows(indeks).Selected = True

    End Sub

    Private Sub dg_prihodi_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg_prihodi.CellContentClick

    End Sub
    ''' <summary>
    ''' Double-clicking either grid takes the same edit path as Button1.
    ''' </summary>
    Private Sub dg_prihodi_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_prihodi.DoubleClick
        izmjena()
    End Sub
    Private Sub dg_zalihe_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dg_zalihe.DoubleClick
        izmjena()
    End Sub
End Class
