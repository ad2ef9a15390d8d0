' Ribbon and menu click handlers for the main MDI window, each of which opens a child window
' inside it. Most handlers show the VB default instance of a form, so repeated clicks reuse one
' window per form class; the export handlers instead construct a new window on every click. The
' two stocktake list and preparation handlers share one form class each and switch it between
' trade mode ("T") and hospitality mode ("U") before showing it. The database update, remote
' connection and per-MT permission handlers check first and can stop before opening anything.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    'Stanja šankova
    Private Sub bb_stanje_sankova_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_sankova.ItemClick

        ' The form is reached through its VB default instance, so while it stays open a second
        ' click calls Show on the same object again instead of creating a copy. After the user
        ' closes it, the next access to the name creates a fresh instance. Setting MdiParent
        ' before Show makes the window open inside this ribbon form.
        frmStanjePodsankova.MdiParent = Me
        frmStanjePodsankova.Show()

    End Sub

    Private Sub bb_pregled_artikala_i_normativa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_artikala_i_normativa.ItemClick
        ' This uses the same default-instance pattern as above, so only one window of this form
        ' exists at a time.
        frmPregledArtikalaNormativa.MdiParent = Me
        frmPregledArtikalaNormativa.Show()
    End Sub
    Private Sub bb_ispis_normativa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ispis_normativa.ItemClick
        frmPregledNormativa.MdiParent = Me
        frmPregledNormativa.Show()
    End Sub

    'Otvaranje zatvaranje dana
    Private Sub bb_otvaranje_zatvaranje_dana_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otvaranje_dana.ItemClick
        ' Despite its name, the method handles only bb_otvaranje_dana; closing the day has its own
        ' handler and its own form below.
        frmOtvaranjeDana.MdiParent = Me
        frmOtvaranjeDana.Show()
    End Sub

    'kalkulacija
    Private Sub bb_kalkulacija_Click(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kalkulacija.ItemClick

    End Sub

    'Zatvaranje dana
    Private Sub bb_zatvaranje_dana_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_zatvaranje_dana.ItemClick
        frmZatvaranjeDana.MdiParent = Me
        frmZatvaranjeDana.Show()
    End Sub

    'AMBALAŽA
    Private Sub bb_ambalaza_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ambalaza.ItemClick
        ' The caption is set from ml_string on each click, so whatever text the form had before is
        ' replaced every time the window is shown.
        frmAmbalaza2.MdiParent = Me
        frmAmbalaza2.Text = ml_string(2998, "Ulaz - izlaz ambalaže")
        frmAmbalaza2.Show()
    End Sub

    ' INVENTURA
    Private Sub bb_inventura_trg_lista_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_trg_lista.ItemClick
        ' frmInventuraPopis is shared with the hospitality list handler further down. Trade mode
        ' hides rbSortHrana and sets the label to "T". Both properties are written on the same
        ' default instance, so if that window is already open they change on it in place. The mode
        ' of the shown window is whichever handler ran last.
        frmInventuraPopis.rbSortHrana.Visible = False
        frmInventuraPopis.lblVrstaSkladista.Text = "T"
        frmInventuraPopis.MdiParent = Me
        frmInventuraPopis.Show()
    End Sub

    ''' <summary>
    ''' Trade and hospitality difference analysis use separate forms (compare frmInventuraRazlikeUGO
    ''' below), so no mode label is needed here.
    ''' </summary>
    Private Sub bb_inventura_trg_razlike_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_trg_razlike.ItemClick
        frmInventuraRazlike.MdiParent = Me
        frmInventuraRazlike.Show()
    End Sub

    'UGOSTITELJSKA INVENTURA
    'PRIPREMA
    Private Sub bb_inventura_ugo_priprema_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_ugo_priprema.ItemClick
        ' frmInventuraPriprema also serves trade stocktake preparation, which sets "T" and its own
        ' title. Label and caption are set before Show, so a window that is already open switches
        ' to hospitality mode and retitles itself.
        frmInventuraPriprema.lblVrstaSkladista.Text = "U"
        frmInventuraPriprema.Text = ml_string(5907, "Priprema ugostiteljske inventure")
        frmInventuraPriprema.MdiParent = Me
        frmInventuraPriprema.Show()
    End Sub
    'UNOS
    Private Sub bb_inventura_ugo_unos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_ugo_unos.ItemClick
        ' Only the user whose OIB equals this exact value gets frmInventuraLorraren. Every other
        ' user gets the standard hospitality stocktake entry form.
        If mOIBKorisnika = "12345678901" Then
            frmInventuraLorraren.MdiParent = Me
            frmInventuraLorraren.Show()
        Else
            ' This is the fallback path whenever the OIB comparison above is not an exact string
            ' match.
            frmInventuraUnosUGO.MdiParent = Me
            frmInventuraUnosUGO.Show()
        End If

    End Sub

    'LISTE POPISA
    Private Sub bb_inventura_ugo_lista_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_ugo_lista.ItemClick
        ' This is the mirror of the trade list handler, with rbSortHrana shown and the label set
        ' to "U" on the same shared instance.
        frmInventuraPopis.rbSortHrana.Visible = True
        frmInventuraPopis.lblVrstaSkladista.Text = "U"
        frmInventuraPopis.MdiParent = Me
        frmInventuraPopis.Show()
    End Sub

    'ANALIZA STANJA POPISA
    Private Sub bb_inventura_ugo_razlike_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_ugo_razlike.ItemClick
        frmInventuraRazlikeUGO.MdiParent = Me
        frmInventuraRazlikeUGO.Show()
    End Sub

    Private Sub bb_inventura_trg_priprema_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_trg_priprema.ItemClick
        ' This is the trade counterpart of the hospitality preparation handler: the same form with
        ' label "T" and a title from a different ml_string key.
        frmInventuraPriprema.lblVrstaSkladista.Text = "T"
        frmInventuraPriprema.Text = ml_string(934, "Priprema trgovačke inventure")
        frmInventuraPriprema.MdiParent = Me
        frmInventuraPriprema.Show()
    End Sub

    ''' <summary>
    ''' Trade entry always opens frmInventuraUnos. Unlike hospitality entry there is no per-user
    ''' branch, and no mode label is set.
    ''' </summary>
    Private Sub bb_inventura_trg_unos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventura_trg_unos.ItemClick
        frmInventuraUnos.MdiParent = Me
        frmInventuraUnos.Show()
    End Sub

    Private Sub bb_stanje_sankova_zbirno_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_sankova_zbirno.ItemClick
        frmStanjeSankovaZbirno.MdiParent = Me
        frmStanjeSankovaZbirno.Show()
    End Sub

    Private Sub bb_stanje_skladista_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_skladista.ItemClick
        frmStanjeSkladista.MdiParent = Me
        frmStanjeSkladista.Show()
    End Sub

    Private Sub bb_brzi_odjeli_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_brzi_odjeli.ItemClick
        frmBrziOdjeliZaTouchKasu.MdiParent = Me
        frmBrziOdjeliZaTouchKasu.Show()
    End Sub

    Private Sub bb_brze_tipke_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_brze_tipke.ItemClick
        frmBrzeTipke.MdiParent = Me
        frmBrzeTipke.Show()
    End Sub

    Private Sub bb_favoriti_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_favoriti.ItemClick
        frmFavoriti.MdiParent = Me
        frmFavoriti.Show()
    End Sub

    Private Sub bb_tipke_placanja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_tipke_placanja.ItemClick
        frmTipkePlacanja.MdiParent = Me
        frmTipkePlacanja.Show()
    End Sub

    Private Sub bb_otvaranje_stolova_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otvaranje_stolova.ItemClick
        frmOtvaranjeStolova.MdiParent = Me
        frmOtvaranjeStolova.Show()

    End Sub

    Private Sub bb_nazivi_stolova_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_nazivi_stolova.ItemClick
        frmNaziviStolova.MdiParent = Me
        frmNaziviStolova.Show()
    End Sub

    Private Sub bb_graficki_plan_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_graficki_plan.ItemClick
        frmLayout.MdiParent = Me
        frmLayout.Show()
    End Sub

    Private Sub bb_menu_design_unos_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_menu_design_unos.ItemClick
        frmMenuDesigner.MdiParent = Me
        frmMenuDesigner.Show()
    End Sub

    Private Sub bb_identifikatori_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_identifikatori.ItemClick
        frmArtikliIdentifikatori.MdiParent = Me
        frmArtikliIdentifikatori.Show()
    End Sub

    Private Sub bb_menu_design_priprema_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_menu_design_priprema.ItemClick
        frmMenuDesignerPriprema.MdiParent = Me
        frmMenuDesignerPriprema.Show()

    End Sub

    Private Sub bb_transformacija_artikla_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_transformacija_artikla.ItemClick
        frmArtikli_pretvorba.MdiParent = Me
        frmArtikli_pretvorba.Show()
    End Sub

    Private Sub bb_dnevna_ponuda_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_dnevna_ponuda.ItemClick
        frmDnevnaPonuda.MdiParent = Me
        frmDnevnaPonuda.Show()
    End Sub

    Private Sub bb_happy_hour_kreiranje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_happy_hour_kreiranje.ItemClick
        frmHH.MdiParent = Me
        frmHH.Show()

    End Sub

    Private Sub bb_happy_hour_aktiviranje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_happy_hour_aktiviranje.ItemClick
        frmHappyHour.MdiParent = Me
        frmHappyHour.Show()
    End Sub

    Private Sub bb_happy_hour_kopiranje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_happy_hour_kopiranje.ItemClick
        frmKopiranjeHappyHour.MdiParent = Me
        frmKopiranjeHappyHour.Show()

    End Sub

    Private Sub bb_akcije_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_akcije.ItemClick
        frmArtikliAkcije.MdiParent = Me
        frmArtikliAkcije.Show()

    End Sub

    ''' <summary>
    ''' Two separate bar items, bb_info_poruke and btnPoruke, are wired to this handler, so both
    ''' open the same messages window.
    ''' </summary>
    Private Sub bb_info_poruke_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_info_poruke.ItemClick, btnPoruke.ItemClick
        frmInfoPoruke.MdiParent = Me
        frmInfoPoruke.Show()
    End Sub

    Private Sub bb_rezervacije_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_rezervacije.ItemClick
        frmRezervacije.MdiParent = Me
        frmRezervacije.Show()
    End Sub

    Private Sub bb_orderman_prijava_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_orderman_prijava.ItemClick
        frmOrdermanSetup.MdiParent = Me
        frmOrdermanSetup.Show()
    End Sub

    Private Sub bb_orderman_menu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_orderman_menu.ItemClick
        frmOrdermanScanCodes.MdiParent = Me
        frmOrdermanScanCodes.Show()

    End Sub

    Private Sub bb_sortiranje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_sortiranje.ItemClick
        frmSortiranjeOdjelaArtikala.MdiParent = Me
        frmSortiranjeOdjelaArtikala.Show()
    End Sub

    Private Sub bb_export_4dwand_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_4dwand.ItemClick
        frmPrijenosPodatakaWand.MdiParent = Me
        frmPrijenosPodatakaWand.Show()
    End Sub
    Private Sub bb_tecaj_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_tecaj.ItemClick

    End Sub

    Private Sub bb_export_syverel_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_syverel.ItemClick
        frmPrijenosPodatakaSYVEREL.MdiParent = Me
        frmPrijenosPodatakaSYVEREL.Show()
    End Sub

    Private Sub bb_export_boltano_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_boltano.ItemClick
        frmPrijenosPodatakaBoltano.MdiParent = Me
        frmPrijenosPodatakaBoltano.Show()
    End Sub

    Private Sub bb_export_nielsen_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_nielsen.ItemClick
        frmPrijenosPodatakaNielsen.MdiParent = Me
        frmPrijenosPodatakaNielsen.Show()
    End Sub

    Private Sub bb_export_qiqo_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_qiqo.ItemClick
        ' This creates a new instance rather than using the default one, so each click opens an
        ' additional window. The string passed to the constructor is the only input the handler
        ' gives it.
        Dim frm As New frmPrijenosPodatakaQiQo("QiQo")
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub bb_export_ritam_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_ritam.ItemClick
        ' The same constructor-per-click pattern applies, with "Ritam" passed in.
        Dim frm As New frmPrijenosPodatakaRitam("Ritam")
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub bb_export_synesis_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_export_synesis.ItemClick
        ' This reuses the frmPrijenosPodatakaRitam class from the handler above, with a different
        ' name string passed to the constructor. Any difference between the two exports must come
        ' from how that form uses the string.
        Dim frm As New frmPrijenosPodatakaRitam("SYNESIS")
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub bb_def_sheme_knjizenje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
    End Sub

    Private Sub bb_pregled_domumenata_vk_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_domumenata_vk.ItemClick
        frmPregldVK.MdiParent = Me
        frmPregldVK.Show()

    End Sub

    Private Sub bb_log_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_log.ItemClick
        frmLOG.MdiParent = Me
        frmLOG.Show()
    End Sub

    Private Sub bb_update_baze_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_update_baze.ItemClick
        ' Button2 makes No the default, so pressing Enter on the prompt cancels. Answering No
        ' returns before any wait message or update starts.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5936, "AŽURIRANJE BAZE PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            ' A False call here is matched by a True call with empty texts on both the success
            ' path and the Catch path, so the state it sets is undone whether or not the update
            ' throws.
            poruka_radim(False, "Molim pričekajte...", "Ažuriram bazu podataka")

            ' This second prompt defaults to Yes (Button1), so pressing Enter runs
            ' UpdateBaze(True, Nothing) and only an explicit No runs the False variant.
            If moj_msgbox("Full update ?", "Update baze", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.Yes Then
                Call UpdateBaze(True, Nothing)
            Else
                Call UpdateBaze(False, Nothing)
            End If
            ' OpcijeSOSP runs on myConnection only after UpdateBaze returns without throwing; an
            ' exception from either call skips straight to the Catch block.
            Call OpcijeSOSP(myConnection)
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The exception itself is not shown or rethrown. The user sees only a fixed error
            ' text, and OpcijeSOSP is skipped if the failure came from UpdateBaze.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5937, "GREŠKA PRI AŽURIRANJU BAZE PODATAKA !"), ml_string(5936, "AŽURIRANJE BAZE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bb_pomocne_funkcije_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pomocne_funkcije.ItemClick
        frmBratenex.MdiParent = Me
        frmBratenex.Show()
    End Sub

    Private Sub bb_pos_printeri_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pos_printeri.ItemClick
        frmPOSPrinteri.MdiParent = Me
        frmPOSPrinteri.Show()
    End Sub

    Private Sub bb_udaljene_konekcije_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_udaljene_konekcije.ItemClick
        Dim dt As DataTable
        ' The query lists udaljeneKonekcije rows flagged Centrala=1 whose iddb is not among the
        ' ids in config. A central entry that does not match the database now in use means the
        ' user is not connected to the main database.
        dt = SelectResultThread("select baza,lozinka uk from udaljeneKonekcije where Centrala=1 and iddb not in (select iddb from config)")
        ' With one or more such rows the handler warns and returns without opening the window.
        ' With zero rows, including when no central entry exists at all, the window opens.
        If dt.Rows.Count > 0 Then
            moj_msgbox(ml_string(5908, "NISTE SPOJENI NA GLAVNU BAZU PODATAKA") & vbCrLf & ml_string(5909, "ZAKLJUČAVANJE PERIODA I USPOREDBU PODATAKA MOŽETE RADITI ISKLJUČIVO NA GLAVNOJ BAZI PODATAKA!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        frmUdaljeneKonekcije.MdiParent = Me
        frmUdaljeneKonekcije.Show()

    End Sub

    Private Sub bb_definirqanje_dozvola_rada_po_mt_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_definirqanje_dozvola_rada_po_mt.ItemClick
        ' This check uses OvaBaza.IsGlavna instead of the udaljeneKonekcije query the remote
        ' connections handler runs, so the two guards can disagree if those sources differ.
        If OvaBaza.IsGlavna = False Then
            XtraMessageBox.Show(ml_string(5908, "NISTE SPOJENI NA GLAVNU BAZU PODATAKA") & vbCrLf & ml_string(5945, "DOZVOLE ZA MT MOŽETE RADITI ISKLJUČIVO NA GLAVNOJ BAZI PODATAKA!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ' A new window is built on every click, with -1 passed to the constructor; the handler
        ' itself gives that value no other meaning.
        Dim frm As New frmDozvoleradaMT(-1)
        ' TopMost is set before the window joins the MDI parent and is shown.
        frm.TopMost = True
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku.ItemClick
        ' This opens the article deletion window directly, with no confirmation prompt and no
        ' main-database check in this handler, unlike the database update and MT permission
        ' handlers above.
        frmBrisanjeArtikalaKojiNisuUAktivnomCjeniku.MdiParent = Me
        frmBrisanjeArtikalaKojiNisuUAktivnomCjeniku.Show()
    End Sub

End Class
