' Opens the reporting and overview windows from the main form's ribbon, each as an MDI child
' inside the main window. A ribbon item click reaches one handler through its Handles clause. That
' handler assigns this window as the MdiParent of a form's default instance and then calls Show,
' so those default instances are the only state the handlers share. The cash settlement item is
' the one handler that branches: it picks one of three form classes from a registry value read at
' click time. The storno list and the order list share a single form class and differ only in the
' title written before Show, while the skin item's click handler is empty.
Imports SmartSRVConector
Imports Microsoft.Office.Interop
Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Every handler here opens its report through the form's default instance. Visual Basic keeps
    ''' one such instance per form class, so a click while that report is open shows the same window
    ''' again rather than a second copy. After the user closes it, the instance is disposed and the
    ''' next click builds a new form with fresh state. The Handles clause, not the method name,
    ''' binds a handler to its ribbon item, so renaming a method does not unhook it.
    ''' </summary>
    Private Sub BarButtonItem57_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azuriranje_nc.ItemClick
        ' MdiParent is set before Show so the report opens as a child inside this window instead
        ' of as a separate top-level window. The assignment only succeeds while this form is an
        ' MDI container; setting MdiParent to a form that is not one throws.
        frmAzurirajNC.MdiParent = Me
        ' Show is modeless and returns at once, so the handler ends while the report stays open.
        ' As an MDI child, the window also closes when the main form closes.
        frmAzurirajNC.Show()
    End Sub

    Private Sub bb_one_click_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_one_click.ItemClick
        ' The accounting overview receives nothing except its parent, so it opens in whatever
        ' state its own Load and field defaults set up.
        frmPreglediKnjigovodstvo.MdiParent = Me
        frmPreglediKnjigovodstvo.Show()
    End Sub

    ''' <summary>
    ''' This click does nothing. A skin choice is applied by be_skin_EditValueChanged, which reacts
    ''' to the value changing rather than to the item being clicked, so an empty body here leaves
    ''' skin switching intact.
    ''' </summary>
    Private Sub be_skin_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles be_skin.ItemClick

    End Sub

    Private Sub bb_robno_matrijalni_pregled_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_robno_matrijalni_pregled.ItemClick
        ' MdiParent is assigned before Show, and Load runs on the first Show, so the form's Load
        ' already sees this window as its parent.
        frmPregledRealizacijeRobno.MdiParent = Me
        frmPregledRealizacijeRobno.Show()
    End Sub


    Private Sub bb_ulazi_robe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ulazi_robe.ItemClick
        frm_pregled_ulaza_robe.MdiParent = Me
        frm_pregled_ulaza_robe.Show()
    End Sub

    ''' <summary>
    ''' This item opens frmPregledNabavePoArtiklima, while bb_nabava_artikla opens
    ''' frmPregledNabavePoArtiklimaRF. Because they are different classes, both windows can be open
    ''' at once and they share no state.
    ''' </summary>
    Private Sub bb_nabava_po_artiklima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_nabava_po_artiklima.ItemClick
        frmPregledNabavePoArtiklima.MdiParent = Me
        frmPregledNabavePoArtiklima.Show()
    End Sub

    Private Sub bb_nabava_po_dobavljacu_i_artiklu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_nabava_po_dobavljacu_i_artiklu.ItemClick
        frmPregledNabavePoDobavljacuIArtiklu.MdiParent = Me
        frmPregledNabavePoDobavljacuIArtiklu.Show()
    End Sub

    ''' <summary>
    ''' No period, warehouse or filter is passed in, so the packaging view starts from the form's
    ''' own defaults, and it starts from them again when reopened after a close.
    ''' </summary>
    Private Sub bb_ulaz_izlaz_ambalaze_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ulaz_izlaz_ambalaze.ItemClick
        frmPregledAmbalaze.MdiParent = Me
        frmPregledAmbalaze.Show()
    End Sub

    ''' <summary>
    ''' The setting is read on every click rather than cached, so a changed Drzava value takes
    ''' effect on the next click without a restart. When the first test fails, the key is read a
    ''' second time for the second test.
    ''' </summary>
    Private Sub bb_obracun_blagajne_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_obracun_blagajne.ItemClick
        ' GetSetting reads the country code from the per-user registry area Visual Basic keeps for
        ' program settings. If the key is missing it returns "0", which falls through to the
        ' default settlement form. The comparison is on exact text, so only "1" and "2" select a
        ' country-specific form; values such as "01" or " 1" go to the default.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
            ' Each country variant is its own form class with its own default instance. If the
            ' setting changes while one variant is open, that window stays open, and the next
            ' click opens the other variant beside it.
            frmPregledObracunaBlagajne_BIH.MdiParent = Me
            ' The chosen variant receives only its parent and no country flag, so any
            ' country-specific behaviour has to live inside that form class itself.
            frmPregledObracunaBlagajne_BIH.Show()
        ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
            frmPregledObracunaBlagajne_SLO.MdiParent = Me
            ' For "2" only the SLO class is touched. A BIH or default settlement window that is
            ' already open stays as it is beside the new one.
            frmPregledObracunaBlagajne_SLO.Show()
        Else
            ' Any value other than "1" or "2" reaches this branch, including the "0" returned when
            ' the key is missing.
            frmPregledObracunaBlagajne.MdiParent = Me
            frmPregledObracunaBlagajne.Show()
        End If
    End Sub

    ''' <summary>
    ''' This window opens modeless like the reports, so the user can keep working in other child
    ''' windows while it is open.
    ''' </summary>
    Private Sub bb_vanjsko_knjizenje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_vanjsko_knjizenje.ItemClick
        frm_vanjsko_knjizenje.MdiParent = Me
        frm_vanjsko_knjizenje.Show()
    End Sub

    Private Sub bb_porez_na_potrosnju_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_porez_na_potrosnju.ItemClick
        ' The consumption tax view and the tax recap by payment type in the next handler are
        ' separate classes. Each opens and closes on its own.
        frmPregledPorezaNaPotrosnju.MdiParent = Me
        frmPregledPorezaNaPotrosnju.Show()
    End Sub

    Private Sub bb_rekapitulacija_poreza_po_vrstama_placanja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_rekapitulacija_poreza_po_vrstama_placanja.ItemClick
        frmRekapitulacijaPorezaPoPlacanjima.MdiParent = Me
        frmRekapitulacijaPorezaPoPlacanjima.Show()
    End Sub

    Private Sub bb_promet_po_naplatnim_mjestima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_promet_po_naplatnim_mjestima.ItemClick
        frmPregledPrometaPoNaplatnimMjestima.MdiParent = Me
        frmPregledPrometaPoNaplatnimMjestima.Show()
    End Sub

    Private Sub bb_pregled_prodaje_zakljucene_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_prodaje_zakljucene.ItemClick
        ' frmPregledFinancijski here and frmPregledFinancijskiTMP in the next handler are distinct
        ' classes. Unlike the storno and order pair, they can be open side by side with separate
        ' state.
        frmPregledFinancijski.MdiParent = Me
        frmPregledFinancijski.Show()
    End Sub

    Private Sub bb_pregled_prodaje_nezakljucene_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_prodaje_nezakljucene.ItemClick
        frmPregledFinancijskiTMP.MdiParent = Me
        frmPregledFinancijskiTMP.Show()
    End Sub

    Private Sub bb_prodaja_po_danima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_po_danima.ItemClick
        frmPregledProdajePoDanima.MdiParent = Me
        frmPregledProdajePoDanima.Show()
    End Sub

    Private Sub bb_prodaja_po_smjenama_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_po_smjenama.ItemClick
        frmPregledPoSmjenamaFin.MdiParent = Me
        frmPregledPoSmjenamaFin.Show()
    End Sub

    Private Sub bb_zaliha_po_vrstama_dokumenata_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_zaliha_po_vrstama_dokumenata.ItemClick
        frmPregledZalihaFinancijskiPoVrstamaDokumenata.MdiParent = Me
        frmPregledZalihaFinancijskiPoVrstamaDokumenata.Show()
    End Sub

    Private Sub bb_nabava_artikla_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_nabava_artikla.ItemClick
        frmPregledNabavePoArtiklimaRF.MdiParent = Me
        frmPregledNabavePoArtiklimaRF.Show()
    End Sub

    Private Sub bb_promet_po_mjestima_troska_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_promet_po_mjestima_troska.ItemClick
        ' The class opened here is frmPregledPrometaPoVrstamaPlacanjaSC. Only this Handles clause
        ' ties it to the bb_promet_po_mjestima_troska item, so the item name alone does not tell
        ' which form appears.
        frmPregledPrometaPoVrstamaPlacanjaSC.MdiParent = Me
        frmPregledPrometaPoVrstamaPlacanjaSC.Show()
    End Sub

    Private Sub bb_prodaja_artikla_po_vrsti_placanja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_artikla_po_vrsti_placanja.ItemClick
        frmPregledProdajeArtikliVrstePlacanjaSC.MdiParent = Me
        frmPregledProdajeArtikliVrstePlacanjaSC.Show()
    End Sub

    Private Sub bb_prodaja_detaljno_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_detaljno.ItemClick
        frmPregledRealizacije_Detaljno.MdiParent = Me
        frmPregledRealizacije_Detaljno.Show()
    End Sub

    Private Sub bb_promet_po_vrstama_placanja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_promet_po_vrstama_placanja.ItemClick
        frmPregledFin2.MdiParent = Me
        frmPregledFin2.Show()
    End Sub

    Private Sub bb_rekapitulacija_po_naplatnom_mjestu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_rekapitulacija_po_naplatnom_mjestu.ItemClick
        ' This item opens frmPregledRacuna, a different class from frmPregledRacunaVremenski
        ' opened by bb_racuni_vremenski, so the two windows never replace each other.
        frmPregledRacuna.MdiParent = Me
        frmPregledRacuna.Show()
    End Sub

    Private Sub bb_pregled_virmanskih_racuna_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_virmanskih_racuna.ItemClick
        frmPregledVirmanskihRacuna.MdiParent = Me
        frmPregledVirmanskihRacuna.Show()
    End Sub

    Private Sub bb_r1_racuni_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_r1_racuni.ItemClick
        frmPregledPrometaR1.MdiParent = Me
        frmPregledPrometaR1.Show()
    End Sub

    Private Sub bb_pregled_storno_racuna_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_storno_racuna.ItemClick
        ' The order list item uses this same form class, so the title has to be set on every click
        ' before Show. Otherwise the window would keep whatever title the other item gave it last.
        ' ml_string receives a numeric id and the text to fall back on.
        frmPregledStornoRacuna.Text = ml_string(5200, "PREGLED STORNO RAČUNA")
        ' When the order list is already open, its loaded rows and filter values stay after the
        ' retitle, because the instance is reused rather than built again.
        frmPregledStornoRacuna.MdiParent = Me
        ' The instance is shared with the order list. If that list is already open, this click
        ' retitles and reshows that same window instead of opening a second one, so only one of
        ' the two lists can be open at a time.
        frmPregledStornoRacuna.Show()
    End Sub

    Private Sub bb_broj_izdanih_racuna_po_grupi_artikala_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_broj_izdanih_racuna_po_grupi_artikala.ItemClick
        frmPregledBrojaIzdanihRacuna.MdiParent = Me
        frmPregledBrojaIzdanihRacuna.Show()
    End Sub

    Private Sub bb_racuni_vremenski_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_racuni_vremenski.ItemClick
        frmPregledRacunaVremenski.MdiParent = Me
        frmPregledRacunaVremenski.Show()
    End Sub

    Private Sub bb_specifikacija_izdanih_racuna_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_specifikacija_izdanih_racuna.ItemClick
        frmSpecifikacijaRacuna.MdiParent = Me
        frmSpecifikacijaRacuna.Show()
    End Sub

    Private Sub bb_rekapitulacija_dokumenata_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_rekapitulacija_dokumenata.ItemClick
        frmRekapitulacijaDokumenata.MdiParent = Me
        frmRekapitulacijaDokumenata.Show()
    End Sub

    Private Sub bb_knjiga_popisa_i_zakljucno_stanje_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_knjiga_popisa_i_zakljucno_stanje.ItemClick
        ' The inventory book with closing state and the plain inventory book in the next handler
        ' are separate classes, so each keeps its own window.
        frmKnjigaPrometa_ZakljucnoStanje.MdiParent = Me
        frmKnjigaPrometa_ZakljucnoStanje.Show()
    End Sub

    Private Sub bb_knjiga_popisa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_knjiga_popisa.ItemClick
        frmKnjigaPopisa.MdiParent = Me
        frmKnjigaPopisa.Show()
    End Sub

    Private Sub bb_medjuskladisni_izlazi_bez_ulaza_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_medjuskladisni_izlazi_bez_ulaza.ItemClick
        frmPregledMSIbezMSU.MdiParent = Me
        frmPregledMSIbezMSU.Show()
    End Sub

    Private Sub bb_ure_ire_kartice_partnera_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ure_ire_kartice_partnera.ItemClick
        frmPregledUraIra.MdiParent = Me
        frmPregledUraIra.Show()
    End Sub

    Private Sub bb_slijedivost_zaprimanja_robe_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_slijedivost_zaprimanja_robe.ItemClick
        frmSlijedivostZaprimanjaRobe.MdiParent = Me
        frmSlijedivostZaprimanjaRobe.Show()
    End Sub

    Private Sub bb_kalkulacije_po_dobavljacu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kalkulacije_po_dobavljacu.ItemClick
        ' Calculations by supplier here and by article in the next handler use different classes
        ' and open independently of each other.
        frmPregledKalkulacijePoDobavljacu.MdiParent = Me
        frmPregledKalkulacijePoDobavljacu.Show()
    End Sub

    Private Sub bb_kalkulacije_po_artiklu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kalkulacije_po_artiklu.ItemClick
        frmPregledKalkulacijaPoArtiklu.MdiParent = Me
        frmPregledKalkulacijaPoArtiklu.Show()
    End Sub

    Private Sub bb_proizvodne_kalkulacije_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_proizvodne_kalkulacije.ItemClick
        frmPregledProizvodnihKalkulacija.MdiParent = Me
        frmPregledProizvodnihKalkulacija.Show()
    End Sub

    Private Sub bb_pregled_uskladjenja_zaliha_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_uskladjenja_zaliha.ItemClick
        frmPregledUskladjenjaSastojaka.MdiParent = Me
        frmPregledUskladjenjaSastojaka.Show()
    End Sub

    Private Sub bb_stanje_zaliha_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_zaliha.ItemClick
        ' frmStanjeZalihaIzr here, and frmStanjeZalihaBezNC and frmStanjeZalihaFinancijski further
        ' down, are three separate classes, so each stock view keeps its own window and state.
        frmStanjeZalihaIzr.MdiParent = Me
        frmStanjeZalihaIzr.Show()
    End Sub

    Private Sub bb_skladisna_kartica_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_skladisna_kartica.ItemClick
        frmSkladisnaKartica.MdiParent = Me
        frmSkladisnaKartica.Show()
    End Sub

    Private Sub bb_stanje_zaliha_bez_nc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_stanje_zaliha_bez_nc.ItemClick
        frmStanjeZalihaBezNC.MdiParent = Me
        frmStanjeZalihaBezNC.Show()
    End Sub

    Private Sub bb_zalihe_na_udaljenim_mt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_zalihe_na_udaljenim_mt.ItemClick
        frmZalihaNaUdaljenimLokacijama.MdiParent = Me
        frmZalihaNaUdaljenimLokacijama.Show()
    End Sub

    Private Sub bb_robno_financijski_pregled_zaliha_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_robno_financijski_pregled_zaliha.ItemClick
        frmStanjeZalihaFinancijski.MdiParent = Me
        frmStanjeZalihaFinancijski.Show()
    End Sub

    Private Sub bb_usporedni_pregled_utroska_po_mt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_usporedni_pregled_utroska_po_mt.ItemClick
        frmUsporedniPregledUtroskaSastojka.MdiParent = Me
        frmUsporedniPregledUtroskaSastojka.Show()
    End Sub

    Private Sub bb_prvi_i_maksimalni_odlazak_u_minus_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prvi_i_maksimalni_odlazak_u_minus.ItemClick
        frmPregledPrvogMinusa.MdiParent = Me
        frmPregledPrvogMinusa.Show()
    End Sub

    Private Sub bb_evidencija_radnog_vremena_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_evidencija_radnog_vremena.ItemClick
        frmPregledEvidencijeRadnogVremena.MdiParent = Me
        frmPregledEvidencijeRadnogVremena.Show()
    End Sub

    Private Sub bb_realizacija_po_operaterima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_realizacija_po_operaterima.ItemClick
        frmPregledPoOperaterima.MdiParent = Me
        frmPregledPoOperaterima.Show()
    End Sub

    Private Sub bb_pregled_narudzbi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_narudzbi.ItemClick
        ' This item passes nothing to the form except the title, so apart from the caption it
        ' opens exactly what the storno item opens. If the form has to behave differently for
        ' orders, that must be told to it here before Show, since the instance is shared.
        frmPregledStornoRacuna.Text = ml_string(5901, "PREGLED NARUDŽBI")
        ' Apart from the title set above, this click does the same as the storno item. The window
        ' shows whichever title was written last, and the form is not told which list was
        ' requested.
        frmPregledStornoRacuna.MdiParent = Me
        frmPregledStornoRacuna.Show()
    End Sub

    Private Sub bb_minimalne_kolicine_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_minimalne_kolicine.ItemClick
        frmPregledMinKolicina.MdiParent = Me
        frmPregledMinKolicina.Show()
    End Sub

    Private Sub bb_popusti_u_periodu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_popusti_u_periodu.ItemClick
        ' The period discount view and its detailed counterpart in the next handler are two
        ' classes, so the summary and the detail can be open together.
        frmPregledPopustaZaPeriod.MdiParent = Me
        frmPregledPopustaZaPeriod.Show()
    End Sub

    Private Sub bb_popusti_u_periodu_detaljno_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_popusti_u_periodu_detaljno.ItemClick
        frmPregledPopustaZaPeriodDetaljno.MdiParent = Me
        frmPregledPopustaZaPeriodDetaljno.Show()
    End Sub

    Private Sub bb_ostvarena_razlika_u_cijeni_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ostvarena_razlika_u_cijeni.ItemClick
        frmPregledOstvareneRUC.MdiParent = Me
        frmPregledOstvareneRUC.Show()

    End Sub

    Private Sub bb_koristenje_konzumacije_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_koristenje_konzumacije.ItemClick
        ' The consumption usage view and the representation usage view in the next handler are
        ' separate classes. Clicking one leaves the other's window untouched.
        frmPregledKonzumacija.MdiParent = Me
        frmPregledKonzumacija.Show()
    End Sub

    Private Sub bb_koristenje_reprezentacije_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_koristenje_reprezentacije.ItemClick
        frmPregledRepke.MdiParent = Me
        frmPregledRepke.Show()
    End Sub

    Private Sub bb_loyalty_kartice_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_loyalty_kartice.ItemClick
        frmPregledPrometaLoyality.MdiParent = Me
        frmPregledPrometaLoyality.Show()


    End Sub

    Private Sub bb_usporedni_pregled_cijena_po_mt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_usporedni_pregled_cijena_po_mt.ItemClick
        frmUsporedniPregledProdajnihCijena.MdiParent = Me
        frmUsporedniPregledProdajnihCijena.Show()
    End Sub

    Private Sub bb_subvencionirana_prehrana_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_subvencionirana_prehrana.ItemClick
        frm_pregled_subvencija.MdiParent = Me
        frm_pregled_subvencija.Show()
    End Sub

    Private Sub bb_dostava_po_dostavljacu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_dostava_po_dostavljacu.ItemClick
        frmPregledPoDostavljacima.MdiParent = Me
        frmPregledPoDostavljacima.Show()
    End Sub

    Private Sub bb_promet_jutro_dan_noc_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_promet_jutro_dan_noc.ItemClick
        frmPregled_jutrodannoc.MdiParent = Me
        frmPregled_jutrodannoc.Show()
    End Sub

    Private Sub bb_prodaja_grupe_artikala_u_odnosu_na_promet_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_grupe_artikala_u_odnosu_na_promet.ItemClick
        frmPregledRealizacijeUodnosuNaUkupanPromet.MdiParent = Me
        frmPregledRealizacijeUodnosuNaUkupanPromet.Show()
    End Sub

    Private Sub bb_proizvedeni_i_utroseni_artikli_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_proizvedeni_i_utroseni_artikli.ItemClick
        ' Produced and consumed articles here, and produced articles with stock in the next
        ' handler, open different classes, so neither click replaces the other's window.
        frmPregledProizvedenihArtikala.MdiParent = Me
        frmPregledProizvedenihArtikala.Show()
    End Sub

    Private Sub bb_proizvedeni_artikli_sa_stanjem_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_proizvedeni_artikli_sa_stanjem.ItemClick
        frmPregledProizvedenihArtikalaSStanjem.MdiParent = Me
        frmPregledProizvedenihArtikalaSStanjem.Show()
    End Sub

    Private Sub bb_prodaja_menu_artikala_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_menu_artikala.ItemClick
        frmPregledProdajeMenuArtikala.MdiParent = Me
        frmPregledProdajeMenuArtikala.Show()
    End Sub

    Private Sub bb_statistika_artikla_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_statistika_artikla.ItemClick
        frmArtikliStatistika.MdiParent = Me
        frmArtikliStatistika.Show()
    End Sub

    Private Sub bb_prodaja_mt_godina_mjesec_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prodaja_mt_godina_mjesec.ItemClick
        ' The class opened is frmPregledProdajeMTGodinaDan. The Handles clause, not the item name
        ' bb_prodaja_mt_godina_mjesec, decides which form appears.
        frmPregledProdajeMTGodinaDan.MdiParent = Me
        frmPregledProdajeMTGodinaDan.Show()
    End Sub

    Private Sub bb_prometi_po_kupcima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prometi_po_kupcima.ItemClick
        ' Like the others, this handler passes nothing to frmPregledPartnera. A new report needs
        ' its ribbon item plus one more handler of this two-line shape with a Handles clause
        ' naming that item.
        frmPregledPartnera.MdiParent = Me
        frmPregledPartnera.Show()
    End Sub

End Class
