' InitializeComponent of the main window, written for the build from the fields that
' frmGlavniForm.Designer.vb declares and the handlers that use them: each page, group, sub-menu and
' command the handlers name, with a caption made from its name, the status bar, the timers and the
' other components declared there.
Partial Class frmGlavniForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.dev_ribbon = New DevExpress.XtraBars.Ribbon.RibbonControl()
        Me.bb_adresar = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_maticni_podaci = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rp_adresari = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_artikli_usluge = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_artikli = New DevExpress.XtraBars.BarSubItem()
        Me.bb_artikli_ugostiteljski = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_artikli_trgovacki = New DevExpress.XtraBars.BarButtonItem()
        Me.img_col_32 = New DevExpress.Utils.ImageCollection()
        Me.bb_normativi = New DevExpress.XtraBars.BarSubItem()
        Me.bb_normativi_prodajni = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_normativi_proizvodni = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_cjenik = New DevExpress.XtraBars.BarSubItem()
        Me.bb_cjenik_kreiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_cjenik_kopiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_vrste_placanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_brzi_unos = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_odjeli = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_loyalty = New DevExpress.XtraBars.BarSubItem()
        Me.rp_loyality = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_loyalty_definiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_loyalty_postavke_bodovanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_loyalty_artikli = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_loyalty_kopiranje_kartica = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_adresar_evidencijski = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_adresar_dostava = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kartice_reprezentacije = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_definicije = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_dokumenti = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rp_inventura = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpg_ugostiteljstvo_inventura = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_trgovina_inventura = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_alati = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rp_pomocne_funkcije = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.bb_mt_brivovik_djelatnici = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_o_programu = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.bb_inventura_ugo_unos = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_ugo_razlike = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_trg_unos = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_trg_razlike = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_trg_priprema = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_ugo_priprema = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_ugo_lista = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventura_trg_lista = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_jmj = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_porezi = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_pdv = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pp_grupe = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pdv_oslobodjenja = New DevExpress.XtraBars.BarButtonItem()
        Me.rpg_ugostiteljstvo_dokumenti = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_trgovina_dokumenti = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_primka_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_otpis_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_povrat_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_medjuskl_i_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_medjuskl_u_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_devizna_primka_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_proizv_kalk = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_sastavnica = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_zaduzenje_sankova = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ponuda_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_vp_racun_ugo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_otpremnica = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_izdatnica = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_primka_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_medjuskl_u_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_medjuskl_i_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_otpis_tg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_povrat_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ponuda_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_vp_racun_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_otpremnica_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kalkulacija = New DevExpress.XtraBars.BarButtonItem()
        Me.ppm_kalkulacija_trg = New DevExpress.XtraBars.PopupMenu()
        Me.bb_ucitaj_kalk_excel = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_devizna_kalk = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ucitaj_deviznu_kalk_excel = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_gastro_opcije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_identifikatori = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_tipke = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_brze_tipke = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_brze_tipke_auto = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_brze_tipke_kopiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.ppm_brze_tipke = New DevExpress.XtraBars.PopupMenu()
        Me.bb_brzi_odjeli = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_favoriti = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_tipke_placanja = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_stolovi = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_otvaranje_stolova = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_nazivi_stolova = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_graficki_plan = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_menu_design_unos = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup4 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_menu_design_priprema = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup5 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_dnevna_ponuda = New DevExpress.XtraBars.BarButtonItem()
        Me.RibbonPageGroup6 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_happy_hour = New DevExpress.XtraBars.BarSubItem()
        Me.bb_happy_hour_kreiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_happy_hour_aktiviranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_happy_hour_kopiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_akcije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_rezervacije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_info_poruke = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_info_poruke = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_predef_poruke = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_sankovi_uskladjenje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_orderman = New DevExpress.XtraBars.BarSubItem()
        Me.bb_orderman_prijava = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_orderman_menu = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_Orderman = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_sortiranje = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_sortiranje = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_tecaj = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_tecaj = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.Timer_b2b = New System.Timers.Timer()
        Me.TSLBLz = New DevExpress.XtraBars.BarStaticItem()
        Me.RibbonStatusBar1 = New DevExpress.XtraBars.Ribbon.RibbonStatusBar()
        Me.tsConnectionstring = New DevExpress.XtraBars.BarStaticItem()
        Me.AlertControl1 = New DevExpress.XtraBars.Alerter.AlertControl()
        Me.bb_B2B = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_artikala_u_sustavu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ispis_normativa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_artikala_i_normativa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_ugo_artikala_bez_normativa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_cjenik_ispis = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_razlog_storna = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_zapisnik = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ambalaza = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_uskladjenje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_transformacija_artikla = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_email_adrese = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prijenos_drugi_sustavi = New DevExpress.XtraBars.BarSubItem()
        Me.bb_export_4dwand = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_syverel = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_boltano = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_nielsen = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_qiqo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_ritam = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_export_synesis = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_domumenata_vk = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_backup = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azuriranje_nc = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azuriranje_normativa_za_prodanu_robu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kontrola_ispravak_normativa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azuriranje_zapisnika = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azuriranje_knjige_popisa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_lock_perioda = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kreiranje_poc_stanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azuriranje_ira = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_unos_ulaznih_racuna = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_provjera_ulaznih_racuna = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_vracanje_cjenika_iz_arhive = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_ispis_deklaracija = New DevExpress.XtraBars.BarSubItem()
        Me.bb_deklaracije_iz_kalkulacija = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_deklaracije_iz_kalkulacija_s_odabirom = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_deklaracije_iz_cjenika = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_deklaracije_iz_zapisnika = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_vage = New DevExpress.XtraBars.BarSubItem()
        Me.bb_prijenos_u_vage = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ispis_sifri = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_inventurna_lista_bez_pripreme = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_osnovni_podaci = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_prijenos_u_druge_sustave = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_azuriranje = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_razno = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_ulazni_racuni = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup15 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_backup = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_postavke = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_postavke = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnPodaci1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPoruke = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_ggg = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.be_skin = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RibbonPageGroup3 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_stanje_sankova = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_uskladi_sankove = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_stanje_sankova_zbirno = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_stanje_skladista = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_robni_pregledi = New DevExpress.XtraBars.BarSubItem()
        Me.bb_robno_matrijalni_pregled = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ulazi_robe = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_nabava_po_artiklima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_nabava_po_dobavljacu_i_artiklu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ulaz_izlaz_ambalaze = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_financijski_pregledi = New DevExpress.XtraBars.BarSubItem()
        Me.bb_obracun_blagajne = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_vanjsko_knjizenje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_porez_na_potrosnju = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_rekapitulacija_poreza_po_vrstama_placanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_promet_po_naplatnim_mjestima = New DevExpress.XtraBars.BarButtonItem()
        Me.bsi_pregled_prodaje = New DevExpress.XtraBars.BarSubItem()
        Me.bb_pregled_prodaje_zakljucene = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_prodaje_nezakljucene = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_po_danima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_po_smjenama = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_zaliha_po_vrstama_dokumenata = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_nabava_artikla = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_promet_po_mjestima_troska = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_artikla_po_vrsti_placanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_detaljno = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_promet_po_vrstama_placanja = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_pregled_racuna = New DevExpress.XtraBars.BarSubItem()
        Me.bb_rekapitulacija_po_naplatnom_mjestu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_virmanskih_racuna = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_r1_racuni = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_storno_racuna = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_broj_izdanih_racuna_po_grupi_artikala = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_racuni_vremenski = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_specifikacija_izdanih_racuna = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_dokumenti = New DevExpress.XtraBars.BarSubItem()
        Me.bb_rekapitulacija_dokumenata = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_knjiga_popisa_i_zakljucno_stanje = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_knjiga_popisa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_medjuskladisni_izlazi_bez_ulaza = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ure_ire_kartice_partnera = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_slijedivost_zaprimanja_robe = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_pregled_kalkulacija = New DevExpress.XtraBars.BarSubItem()
        Me.bb_kalkulacije_po_dobavljacu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kalkulacije_po_artiklu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_proizvodne_kalkulacije = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_pregled_zaliha = New DevExpress.XtraBars.BarSubItem()
        Me.bb_stanje_zaliha = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_skladisna_kartica = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_stanje_zaliha_bez_nc = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_zalihe_na_udaljenim_mt = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_robno_financijski_pregled_zaliha = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_usporedni_pregled_utroska_po_mt = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_uskladjenja_zaliha = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_management = New DevExpress.XtraBars.BarSubItem()
        Me.bb_prvi_i_maksimalni_odlazak_u_minus = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_evidencija_radnog_vremena = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_realizacija_po_operaterima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_narudzbi = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_minimalne_kolicine = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_popusti_u_periodu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_popusti_u_periodu_detaljno = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ostvarena_razlika_u_cijeni = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_koristenje_konzumacije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_koristenje_reprezentacije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_loyalty_kartice = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_usporedni_pregled_cijena_po_mt = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_subvencionirana_prehrana = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_dostava_po_dostavljacu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_promet_jutro_dan_noc = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_grupe_artikala_u_odnosu_na_promet = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_proizvedeni_i_utroseni_artikli = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_proizvedeni_artikli_sa_stanjem = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_menu_artikala = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_statistika_artikla = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_mt_godina_mjesec = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prometi_po_kupcima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_prodaje_po_satima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_graficki_pregled_prodaje_po_satima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_neprodani_artikli = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_one_click = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_aktualni_podaci = New DevExpress.XtraBars.BarSubItem()
        Me.bb_otvoreni_stolovi = New DevExpress.XtraBars.BarButtonItem()
        Me.rpg_voditelj = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rp_pregledi = New DevExpress.XtraBars.Ribbon.RibbonPage()
        Me.rpg_robno_materijalni = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_financijski = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup7 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup10 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup11 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup12 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup13 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup16 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RibbonPageGroup14 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_direktna_komunikacija = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_direktna_komunikacija = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.ApplicationMenu1 = New DevExpress.XtraBars.Ribbon.ApplicationMenu()
        Me.bb_usporedba_i_sync = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prijenos_etiketa = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_otvaranje_dana = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_log = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_update_baze = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pomocne_funkcije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pos_printeri = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azur_mprnorm = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_azur_mprporezi = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_ispravak_inventure = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_udaljene_konekcije = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_definirqanje_dozvola_rada_po_mt = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_retroaktivno_postavi_datume_na_dokumentima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_test_fiscalphone = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kreiraj_EAN_nasumice = New DevExpress.XtraBars.BarButtonItem()
        Me.bs_ostalo = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_genereiranje_MPRMenu_iz_menudesignera = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_kontrola_mprnorm_za_menu_artikle = New DevExpress.XtraBars.BarButtonItem()
        Me.rp_akcije = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_t_razno = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_azuriranja = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bsi_user = New DevExpress.XtraBars.BarStaticItem()
        Me.bb_zatvaranje_dana = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_promjena_djelatnika = New DevExpress.XtraBars.BarButtonItem()
        Me.rpg_promjena_djelatnika = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.rpg_inv_lista_bez_pripreme = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.btnPodaciLorraren1 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnPodaciLorraren = New DevExpress.XtraBars.BarButtonItem()
        Me.lblPostojiNovijaVerzija = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_helpdesk = New DevExpress.XtraBars.BarButtonItem()
        Me.bei_helpdesk = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.rpg_poruke = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bei_helpdesk_link = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.bb_obracun_kala = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_nabava_po_dobavljacu = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_evidencija_plavog_dizela = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_uvoz_studentske_prehrane = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_financijski_indexi = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_pregled_prometa_po_sankovima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_BH_knjiga_sanka = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_BH_kalkulacija_hrane = New DevExpress.XtraBars.BarButtonItem()
        Me.rpg_BH_knjige = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.bb_realizacija_po_identifikatorima = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_spajanje_artikala = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_dostavljaci = New DevExpress.XtraBars.BarButtonItem()
        Me.BarEditItem1 = New DevExpress.XtraBars.BarEditItem()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.bc_bez_B2B = New DevExpress.XtraBars.BarCheckItem()
        Me.RibbonPageGroup1 = New DevExpress.XtraBars.Ribbon.RibbonPageGroup()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.bb_stanje_zaliha_trg = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_knjiga_prometa_ugostiteljstvo = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_prodaja_po_grupama = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_konzumcija_osoblja = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_def_sheme_knjizenje = New DevExpress.XtraBars.BarSubItem()
        Me.bb_def_sheme_knjiz = New DevExpress.XtraBars.BarButtonItem()
        Me.bb_grupe_konta = New DevExpress.XtraBars.BarButtonItem()
        Me.SuspendLayout()
        '
        'dev_ribbon
        '
        Me.dev_ribbon.Name = "dev_ribbon"
        Me.dev_ribbon.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.bb_adresar, Me.bb_artikli, Me.bb_artikli_ugostiteljski, Me.bb_artikli_trgovacki, Me.bb_normativi, Me.bb_normativi_prodajni, Me.bb_normativi_proizvodni, Me.bb_cjenik, Me.bb_cjenik_kreiranje, Me.bb_cjenik_kopiranje, Me.bb_vrste_placanja, Me.bb_brzi_unos, Me.bb_odjeli, Me.bb_loyalty, Me.bb_loyalty_definiranje, Me.bb_loyalty_postavke_bodovanja, Me.bb_loyalty_artikli, Me.bb_loyalty_kopiranje_kartica, Me.bb_adresar_evidencijski, Me.bb_adresar_dostava, Me.bb_kartice_reprezentacije, Me.bb_mt_brivovik_djelatnici, Me.bb_inventura_ugo_unos, Me.bb_inventura_ugo_razlike, Me.bb_inventura_trg_unos, Me.bb_inventura_trg_razlike, Me.bb_inventura_trg_priprema, Me.bb_inventura_ugo_priprema, Me.bb_inventura_ugo_lista, Me.bb_inventura_trg_lista, Me.bb_jmj, Me.bb_pdv, Me.bb_pp_grupe, Me.bb_pdv_oslobodjenja, Me.bb_primka_ugo, Me.bb_otpis_ugo, Me.bb_povrat_ugo, Me.bb_medjuskl_i_ugo, Me.bb_medjuskl_u_ugo, Me.bb_devizna_primka_ugo, Me.bb_proizv_kalk, Me.bb_sastavnica, Me.bb_zaduzenje_sankova, Me.bb_ponuda_ugo, Me.bb_vp_racun_ugo, Me.bb_otpremnica, Me.bb_izdatnica, Me.bb_primka_trg, Me.bb_medjuskl_u_trg, Me.bb_medjuskl_i_trg, Me.BarButtonItem5, Me.BarButtonItem6, Me.bb_otpis_tg, Me.bb_povrat_trg, Me.bb_ponuda_trg, Me.bb_vp_racun_trg, Me.bb_otpremnica_trg, Me.bb_kalkulacija, Me.bb_ucitaj_kalk_excel, Me.bb_devizna_kalk, Me.bb_ucitaj_deviznu_kalk_excel, Me.bb_gastro_opcije, Me.bb_identifikatori, Me.bb_brze_tipke, Me.bb_brze_tipke_auto, Me.bb_brze_tipke_kopiranje, Me.bb_brzi_odjeli, Me.bb_favoriti, Me.bb_tipke_placanja, Me.bb_otvaranje_stolova, Me.bb_nazivi_stolova, Me.bb_graficki_plan, Me.bb_menu_design_unos, Me.bb_menu_design_priprema, Me.bb_dnevna_ponuda, Me.bb_happy_hour, Me.bb_happy_hour_kreiranje, Me.bb_happy_hour_aktiviranje, Me.bb_happy_hour_kopiranje, Me.bb_akcije, Me.bb_rezervacije, Me.bb_info_poruke, Me.bb_predef_poruke, Me.bb_sankovi_uskladjenje, Me.bb_orderman, Me.bb_orderman_prijava, Me.bb_orderman_menu, Me.bb_sortiranje, Me.bb_tecaj, Me.TSLBLz, Me.tsConnectionstring, Me.bb_B2B, Me.bb_pregled_artikala_u_sustavu, Me.bb_ispis_normativa, Me.bb_pregled_artikala_i_normativa, Me.bb_pregled_ugo_artikala_bez_normativa, Me.bb_cjenik_ispis, Me.bb_razlog_storna, Me.bb_zapisnik, Me.bb_ambalaza, Me.bb_uskladjenje, Me.bb_transformacija_artikla, Me.bb_email_adrese, Me.bb_prijenos_drugi_sustavi, Me.bb_export_4dwand, Me.bb_export_syverel, Me.bb_export_boltano, Me.bb_export_nielsen, Me.bb_export_qiqo, Me.bb_export_ritam, Me.bb_export_synesis, Me.bb_pregled_domumenata_vk, Me.bb_backup, Me.bb_azuriranje_nc, Me.bb_azuriranje_normativa_za_prodanu_robu, Me.bb_kontrola_ispravak_normativa, Me.bb_azuriranje_zapisnika, Me.bb_azuriranje_knjige_popisa, Me.bb_lock_perioda, Me.bb_kreiranje_poc_stanja, Me.bb_azuriranje_ira, Me.bb_unos_ulaznih_racuna, Me.bb_provjera_ulaznih_racuna, Me.bb_vracanje_cjenika_iz_arhive, Me.bs_ispis_deklaracija, Me.bb_deklaracije_iz_kalkulacija, Me.bb_deklaracije_iz_kalkulacija_s_odabirom, Me.bb_deklaracije_iz_cjenika, Me.bb_deklaracije_iz_zapisnika, Me.bs_vage, Me.bb_prijenos_u_vage, Me.bb_ispis_sifri, Me.bb_inventurna_lista_bez_pripreme, Me.bb_osnovni_podaci, Me.bb_postavke, Me.btnPodaci1, Me.btnPoruke, Me.be_skin, Me.bb_stanje_sankova, Me.bb_uskladi_sankove, Me.bb_stanje_sankova_zbirno, Me.bb_stanje_skladista, Me.bs_robni_pregledi, Me.bb_robno_matrijalni_pregled, Me.bb_ulazi_robe, Me.bb_nabava_po_artiklima, Me.bb_nabava_po_dobavljacu_i_artiklu, Me.bb_ulaz_izlaz_ambalaze, Me.bs_financijski_pregledi, Me.bb_obracun_blagajne, Me.bb_vanjsko_knjizenje, Me.bb_porez_na_potrosnju, Me.bb_rekapitulacija_poreza_po_vrstama_placanja, Me.bb_promet_po_naplatnim_mjestima, Me.bsi_pregled_prodaje, Me.bb_pregled_prodaje_zakljucene, Me.bb_pregled_prodaje_nezakljucene, Me.bb_prodaja_po_danima, Me.bb_prodaja_po_smjenama, Me.bb_zaliha_po_vrstama_dokumenata, Me.bb_nabava_artikla, Me.bb_promet_po_mjestima_troska, Me.bb_prodaja_artikla_po_vrsti_placanja, Me.bb_prodaja_detaljno, Me.bb_promet_po_vrstama_placanja, Me.bs_pregled_racuna, Me.bb_rekapitulacija_po_naplatnom_mjestu, Me.bb_pregled_virmanskih_racuna, Me.bb_r1_racuni, Me.bb_pregled_storno_racuna, Me.bb_broj_izdanih_racuna_po_grupi_artikala, Me.bb_racuni_vremenski, Me.bb_specifikacija_izdanih_racuna, Me.bs_dokumenti, Me.bb_rekapitulacija_dokumenata, Me.bb_knjiga_popisa_i_zakljucno_stanje, Me.bb_knjiga_popisa, Me.bb_medjuskladisni_izlazi_bez_ulaza, Me.bb_ure_ire_kartice_partnera, Me.bb_slijedivost_zaprimanja_robe, Me.bs_pregled_kalkulacija, Me.bb_kalkulacije_po_dobavljacu, Me.bb_kalkulacije_po_artiklu, Me.bb_proizvodne_kalkulacije, Me.bs_pregled_zaliha, Me.bb_stanje_zaliha, Me.bb_skladisna_kartica, Me.bb_stanje_zaliha_bez_nc, Me.bb_zalihe_na_udaljenim_mt, Me.bb_robno_financijski_pregled_zaliha, Me.bb_usporedni_pregled_utroska_po_mt, Me.bb_pregled_uskladjenja_zaliha, Me.bs_management, Me.bb_prvi_i_maksimalni_odlazak_u_minus, Me.bb_evidencija_radnog_vremena, Me.bb_realizacija_po_operaterima, Me.bb_pregled_narudzbi, Me.bb_minimalne_kolicine, Me.bb_popusti_u_periodu, Me.bb_popusti_u_periodu_detaljno, Me.bb_ostvarena_razlika_u_cijeni, Me.bb_koristenje_konzumacije, Me.bb_koristenje_reprezentacije, Me.bb_loyalty_kartice, Me.bb_usporedni_pregled_cijena_po_mt, Me.bb_subvencionirana_prehrana, Me.bb_dostava_po_dostavljacu, Me.bb_promet_jutro_dan_noc, Me.bb_prodaja_grupe_artikala_u_odnosu_na_promet, Me.bb_proizvedeni_i_utroseni_artikli, Me.bb_proizvedeni_artikli_sa_stanjem, Me.bb_prodaja_menu_artikala, Me.bb_statistika_artikla, Me.bb_prodaja_mt_godina_mjesec, Me.bb_prometi_po_kupcima, Me.bb_pregled_prodaje_po_satima, Me.bb_graficki_pregled_prodaje_po_satima, Me.bb_neprodani_artikli, Me.bb_one_click, Me.bs_aktualni_podaci, Me.bb_otvoreni_stolovi, Me.bb_direktna_komunikacija, Me.bb_usporedba_i_sync, Me.bb_prijenos_etiketa, Me.bb_otvaranje_dana, Me.bb_log, Me.bb_update_baze, Me.bb_pomocne_funkcije, Me.bb_pos_printeri, Me.bb_azur_mprnorm, Me.bb_azur_mprporezi, Me.bb_ispravak_inventure, Me.bb_udaljene_konekcije, Me.bb_definirqanje_dozvola_rada_po_mt, Me.bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku, Me.bb_retroaktivno_postavi_datume_na_dokumentima, Me.bb_test_fiscalphone, Me.bb_kreiraj_EAN_nasumice, Me.bs_ostalo, Me.BarButtonItem1, Me.bb_genereiranje_MPRMenu_iz_menudesignera, Me.bb_kontrola_mprnorm_za_menu_artikle, Me.bsi_user, Me.bb_zatvaranje_dana, Me.bb_promjena_djelatnika, Me.btnPodaciLorraren1, Me.btnPodaciLorraren, Me.lblPostojiNovijaVerzija, Me.bb_helpdesk, Me.bei_helpdesk, Me.bei_helpdesk_link, Me.bb_obracun_kala, Me.bb_nabava_po_dobavljacu, Me.bb_evidencija_plavog_dizela, Me.bb_uvoz_studentske_prehrane, Me.bb_financijski_indexi, Me.bb_pregled_prometa_po_sankovima, Me.bb_BH_knjiga_sanka, Me.bb_BH_kalkulacija_hrane, Me.bb_realizacija_po_identifikatorima, Me.bb_spajanje_artikala, Me.bb_dostavljaci, Me.BarEditItem1, Me.bc_bez_B2B, Me.bb_stanje_zaliha_trg, Me.bb_knjiga_prometa_ugostiteljstvo, Me.bb_prodaja_po_grupama, Me.bb_konzumcija_osoblja, Me.BarButtonItem2, Me.bb_def_sheme_knjizenje, Me.bb_def_sheme_knjiz, Me.bb_grupe_konta})
        Me.dev_ribbon.Pages.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPage() {Me.rp_maticni_podaci, Me.rp_dokumenti, Me.rp_inventura, Me.rp_pregledi, Me.rp_alati, Me.rp_pomocne_funkcije, Me.rp_o_programu})
        '
        'bb_adresar
        '
        Me.bb_adresar.Caption = "Adresar"
        Me.bb_adresar.Name = "bb_adresar"
        '
        'bb_artikli
        '
        Me.bb_artikli.Caption = "Artikli"
        Me.bb_artikli.Name = "bb_artikli"
        Me.bb_artikli.AddItem(Me.bb_artikli_ugostiteljski)
        Me.bb_artikli.AddItem(Me.bb_artikli_trgovacki)
        '
        'bb_artikli_ugostiteljski
        '
        Me.bb_artikli_ugostiteljski.Caption = "Artikli ugostiteljski"
        Me.bb_artikli_ugostiteljski.Name = "bb_artikli_ugostiteljski"
        '
        'bb_artikli_trgovacki
        '
        Me.bb_artikli_trgovacki.Caption = "Artikli trgovacki"
        Me.bb_artikli_trgovacki.Name = "bb_artikli_trgovacki"
        '
        'bb_normativi
        '
        Me.bb_normativi.Caption = "Normativi"
        Me.bb_normativi.Name = "bb_normativi"
        Me.bb_normativi.AddItem(Me.bb_normativi_prodajni)
        Me.bb_normativi.AddItem(Me.bb_normativi_proizvodni)
        '
        'bb_normativi_prodajni
        '
        Me.bb_normativi_prodajni.Caption = "Normativi prodajni"
        Me.bb_normativi_prodajni.Name = "bb_normativi_prodajni"
        '
        'bb_normativi_proizvodni
        '
        Me.bb_normativi_proizvodni.Caption = "Normativi proizvodni"
        Me.bb_normativi_proizvodni.Name = "bb_normativi_proizvodni"
        '
        'bb_cjenik
        '
        Me.bb_cjenik.Caption = "Cjenik"
        Me.bb_cjenik.Name = "bb_cjenik"
        Me.bb_cjenik.AddItem(Me.bb_cjenik_kreiranje)
        Me.bb_cjenik.AddItem(Me.bb_cjenik_kopiranje)
        '
        'bb_cjenik_kreiranje
        '
        Me.bb_cjenik_kreiranje.Caption = "Cjenik kreiranje"
        Me.bb_cjenik_kreiranje.Name = "bb_cjenik_kreiranje"
        '
        'bb_cjenik_kopiranje
        '
        Me.bb_cjenik_kopiranje.Caption = "Cjenik kopiranje"
        Me.bb_cjenik_kopiranje.Name = "bb_cjenik_kopiranje"
        '
        'bb_vrste_placanja
        '
        Me.bb_vrste_placanja.Caption = "Vrste placanja"
        Me.bb_vrste_placanja.Name = "bb_vrste_placanja"
        '
        'bb_brzi_unos
        '
        Me.bb_brzi_unos.Caption = "Brzi unos"
        Me.bb_brzi_unos.Name = "bb_brzi_unos"
        '
        'bb_odjeli
        '
        Me.bb_odjeli.Caption = "Odjeli"
        Me.bb_odjeli.Name = "bb_odjeli"
        '
        'bb_loyalty
        '
        Me.bb_loyalty.Caption = "Loyalty"
        Me.bb_loyalty.Name = "bb_loyalty"
        Me.bb_loyalty.AddItem(Me.bb_loyalty_definiranje)
        Me.bb_loyalty.AddItem(Me.bb_loyalty_postavke_bodovanja)
        Me.bb_loyalty.AddItem(Me.bb_loyalty_artikli)
        Me.bb_loyalty.AddItem(Me.bb_loyalty_kopiranje_kartica)
        Me.bb_loyalty.AddItem(Me.bb_loyalty_kartice)
        '
        'bb_loyalty_definiranje
        '
        Me.bb_loyalty_definiranje.Caption = "Loyalty definiranje"
        Me.bb_loyalty_definiranje.Name = "bb_loyalty_definiranje"
        '
        'bb_loyalty_postavke_bodovanja
        '
        Me.bb_loyalty_postavke_bodovanja.Caption = "Loyalty postavke bodovanja"
        Me.bb_loyalty_postavke_bodovanja.Name = "bb_loyalty_postavke_bodovanja"
        '
        'bb_loyalty_artikli
        '
        Me.bb_loyalty_artikli.Caption = "Loyalty artikli"
        Me.bb_loyalty_artikli.Name = "bb_loyalty_artikli"
        '
        'bb_loyalty_kopiranje_kartica
        '
        Me.bb_loyalty_kopiranje_kartica.Caption = "Loyalty kopiranje kartica"
        Me.bb_loyalty_kopiranje_kartica.Name = "bb_loyalty_kopiranje_kartica"
        '
        'bb_adresar_evidencijski
        '
        Me.bb_adresar_evidencijski.Caption = "Adresar evidencijski"
        Me.bb_adresar_evidencijski.Name = "bb_adresar_evidencijski"
        '
        'bb_adresar_dostava
        '
        Me.bb_adresar_dostava.Caption = "Adresar dostava"
        Me.bb_adresar_dostava.Name = "bb_adresar_dostava"
        '
        'bb_kartice_reprezentacije
        '
        Me.bb_kartice_reprezentacije.Caption = "Kartice reprezentacije"
        Me.bb_kartice_reprezentacije.Name = "bb_kartice_reprezentacije"
        '
        'bb_mt_brivovik_djelatnici
        '
        Me.bb_mt_brivovik_djelatnici.Caption = "Mt brivovik djelatnici"
        Me.bb_mt_brivovik_djelatnici.Name = "bb_mt_brivovik_djelatnici"
        '
        'bb_inventura_ugo_unos
        '
        Me.bb_inventura_ugo_unos.Caption = "Inventura ugo unos"
        Me.bb_inventura_ugo_unos.Name = "bb_inventura_ugo_unos"
        '
        'bb_inventura_ugo_razlike
        '
        Me.bb_inventura_ugo_razlike.Caption = "Inventura ugo razlike"
        Me.bb_inventura_ugo_razlike.Name = "bb_inventura_ugo_razlike"
        '
        'bb_inventura_trg_unos
        '
        Me.bb_inventura_trg_unos.Caption = "Inventura trg unos"
        Me.bb_inventura_trg_unos.Name = "bb_inventura_trg_unos"
        '
        'bb_inventura_trg_razlike
        '
        Me.bb_inventura_trg_razlike.Caption = "Inventura trg razlike"
        Me.bb_inventura_trg_razlike.Name = "bb_inventura_trg_razlike"
        '
        'bb_inventura_trg_priprema
        '
        Me.bb_inventura_trg_priprema.Caption = "Inventura trg priprema"
        Me.bb_inventura_trg_priprema.Name = "bb_inventura_trg_priprema"
        '
        'bb_inventura_ugo_priprema
        '
        Me.bb_inventura_ugo_priprema.Caption = "Inventura ugo priprema"
        Me.bb_inventura_ugo_priprema.Name = "bb_inventura_ugo_priprema"
        '
        'bb_inventura_ugo_lista
        '
        Me.bb_inventura_ugo_lista.Caption = "Inventura ugo lista"
        Me.bb_inventura_ugo_lista.Name = "bb_inventura_ugo_lista"
        '
        'bb_inventura_trg_lista
        '
        Me.bb_inventura_trg_lista.Caption = "Inventura trg lista"
        Me.bb_inventura_trg_lista.Name = "bb_inventura_trg_lista"
        '
        'bb_jmj
        '
        Me.bb_jmj.Caption = "Jmj"
        Me.bb_jmj.Name = "bb_jmj"
        '
        'bb_pdv
        '
        Me.bb_pdv.Caption = "Pdv"
        Me.bb_pdv.Name = "bb_pdv"
        '
        'bb_pp_grupe
        '
        Me.bb_pp_grupe.Caption = "Pp grupe"
        Me.bb_pp_grupe.Name = "bb_pp_grupe"
        '
        'bb_pdv_oslobodjenja
        '
        Me.bb_pdv_oslobodjenja.Caption = "Pdv oslobodjenja"
        Me.bb_pdv_oslobodjenja.Name = "bb_pdv_oslobodjenja"
        '
        'bb_primka_ugo
        '
        Me.bb_primka_ugo.Caption = "Primka ugo"
        Me.bb_primka_ugo.Name = "bb_primka_ugo"
        '
        'bb_otpis_ugo
        '
        Me.bb_otpis_ugo.Caption = "Otpis ugo"
        Me.bb_otpis_ugo.Name = "bb_otpis_ugo"
        '
        'bb_povrat_ugo
        '
        Me.bb_povrat_ugo.Caption = "Povrat ugo"
        Me.bb_povrat_ugo.Name = "bb_povrat_ugo"
        '
        'bb_medjuskl_i_ugo
        '
        Me.bb_medjuskl_i_ugo.Caption = "Medjuskl i ugo"
        Me.bb_medjuskl_i_ugo.Name = "bb_medjuskl_i_ugo"
        '
        'bb_medjuskl_u_ugo
        '
        Me.bb_medjuskl_u_ugo.Caption = "Medjuskl u ugo"
        Me.bb_medjuskl_u_ugo.Name = "bb_medjuskl_u_ugo"
        '
        'bb_devizna_primka_ugo
        '
        Me.bb_devizna_primka_ugo.Caption = "Devizna primka ugo"
        Me.bb_devizna_primka_ugo.Name = "bb_devizna_primka_ugo"
        '
        'bb_proizv_kalk
        '
        Me.bb_proizv_kalk.Caption = "Proizv kalk"
        Me.bb_proizv_kalk.Name = "bb_proizv_kalk"
        '
        'bb_sastavnica
        '
        Me.bb_sastavnica.Caption = "Sastavnica"
        Me.bb_sastavnica.Name = "bb_sastavnica"
        '
        'bb_zaduzenje_sankova
        '
        Me.bb_zaduzenje_sankova.Caption = "Zaduzenje sankova"
        Me.bb_zaduzenje_sankova.Name = "bb_zaduzenje_sankova"
        '
        'bb_ponuda_ugo
        '
        Me.bb_ponuda_ugo.Caption = "Ponuda ugo"
        Me.bb_ponuda_ugo.Name = "bb_ponuda_ugo"
        '
        'bb_vp_racun_ugo
        '
        Me.bb_vp_racun_ugo.Caption = "Vp racun ugo"
        Me.bb_vp_racun_ugo.Name = "bb_vp_racun_ugo"
        '
        'bb_otpremnica
        '
        Me.bb_otpremnica.Caption = "Otpremnica"
        Me.bb_otpremnica.Name = "bb_otpremnica"
        '
        'bb_izdatnica
        '
        Me.bb_izdatnica.Caption = "Izdatnica"
        Me.bb_izdatnica.Name = "bb_izdatnica"
        '
        'bb_primka_trg
        '
        Me.bb_primka_trg.Caption = "Primka trg"
        Me.bb_primka_trg.Name = "bb_primka_trg"
        '
        'bb_medjuskl_u_trg
        '
        Me.bb_medjuskl_u_trg.Caption = "Medjuskl u trg"
        Me.bb_medjuskl_u_trg.Name = "bb_medjuskl_u_trg"
        '
        'bb_medjuskl_i_trg
        '
        Me.bb_medjuskl_i_trg.Caption = "Medjuskl i trg"
        Me.bb_medjuskl_i_trg.Name = "bb_medjuskl_i_trg"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'bb_otpis_tg
        '
        Me.bb_otpis_tg.Caption = "Otpis tg"
        Me.bb_otpis_tg.Name = "bb_otpis_tg"
        '
        'bb_povrat_trg
        '
        Me.bb_povrat_trg.Caption = "Povrat trg"
        Me.bb_povrat_trg.Name = "bb_povrat_trg"
        '
        'bb_ponuda_trg
        '
        Me.bb_ponuda_trg.Caption = "Ponuda trg"
        Me.bb_ponuda_trg.Name = "bb_ponuda_trg"
        '
        'bb_vp_racun_trg
        '
        Me.bb_vp_racun_trg.Caption = "Vp racun trg"
        Me.bb_vp_racun_trg.Name = "bb_vp_racun_trg"
        '
        'bb_otpremnica_trg
        '
        Me.bb_otpremnica_trg.Caption = "Otpremnica trg"
        Me.bb_otpremnica_trg.Name = "bb_otpremnica_trg"
        '
        'bb_kalkulacija
        '
        Me.bb_kalkulacija.Caption = "Kalkulacija"
        Me.bb_kalkulacija.Name = "bb_kalkulacija"
        '
        'bb_ucitaj_kalk_excel
        '
        Me.bb_ucitaj_kalk_excel.Caption = "Ucitaj kalk excel"
        Me.bb_ucitaj_kalk_excel.Name = "bb_ucitaj_kalk_excel"
        '
        'bb_devizna_kalk
        '
        Me.bb_devizna_kalk.Caption = "Devizna kalk"
        Me.bb_devizna_kalk.Name = "bb_devizna_kalk"
        '
        'bb_ucitaj_deviznu_kalk_excel
        '
        Me.bb_ucitaj_deviznu_kalk_excel.Caption = "Ucitaj deviznu kalk excel"
        Me.bb_ucitaj_deviznu_kalk_excel.Name = "bb_ucitaj_deviznu_kalk_excel"
        '
        'bb_gastro_opcije
        '
        Me.bb_gastro_opcije.Caption = "Gastro opcije"
        Me.bb_gastro_opcije.Name = "bb_gastro_opcije"
        '
        'bb_identifikatori
        '
        Me.bb_identifikatori.Caption = "Identifikatori"
        Me.bb_identifikatori.Name = "bb_identifikatori"
        '
        'bb_brze_tipke
        '
        Me.bb_brze_tipke.Caption = "Brze tipke"
        Me.bb_brze_tipke.Name = "bb_brze_tipke"
        '
        'bb_brze_tipke_auto
        '
        Me.bb_brze_tipke_auto.Caption = "Brze tipke auto"
        Me.bb_brze_tipke_auto.Name = "bb_brze_tipke_auto"
        '
        'bb_brze_tipke_kopiranje
        '
        Me.bb_brze_tipke_kopiranje.Caption = "Brze tipke kopiranje"
        Me.bb_brze_tipke_kopiranje.Name = "bb_brze_tipke_kopiranje"
        '
        'bb_brzi_odjeli
        '
        Me.bb_brzi_odjeli.Caption = "Brzi odjeli"
        Me.bb_brzi_odjeli.Name = "bb_brzi_odjeli"
        '
        'bb_favoriti
        '
        Me.bb_favoriti.Caption = "Favoriti"
        Me.bb_favoriti.Name = "bb_favoriti"
        '
        'bb_tipke_placanja
        '
        Me.bb_tipke_placanja.Caption = "Tipke placanja"
        Me.bb_tipke_placanja.Name = "bb_tipke_placanja"
        '
        'bb_otvaranje_stolova
        '
        Me.bb_otvaranje_stolova.Caption = "Otvaranje stolova"
        Me.bb_otvaranje_stolova.Name = "bb_otvaranje_stolova"
        '
        'bb_nazivi_stolova
        '
        Me.bb_nazivi_stolova.Caption = "Nazivi stolova"
        Me.bb_nazivi_stolova.Name = "bb_nazivi_stolova"
        '
        'bb_graficki_plan
        '
        Me.bb_graficki_plan.Caption = "Graficki plan"
        Me.bb_graficki_plan.Name = "bb_graficki_plan"
        '
        'bb_menu_design_unos
        '
        Me.bb_menu_design_unos.Caption = "Menu design unos"
        Me.bb_menu_design_unos.Name = "bb_menu_design_unos"
        '
        'bb_menu_design_priprema
        '
        Me.bb_menu_design_priprema.Caption = "Menu design priprema"
        Me.bb_menu_design_priprema.Name = "bb_menu_design_priprema"
        '
        'bb_dnevna_ponuda
        '
        Me.bb_dnevna_ponuda.Caption = "Dnevna ponuda"
        Me.bb_dnevna_ponuda.Name = "bb_dnevna_ponuda"
        '
        'bb_happy_hour
        '
        Me.bb_happy_hour.Caption = "Happy hour"
        Me.bb_happy_hour.Name = "bb_happy_hour"
        Me.bb_happy_hour.AddItem(Me.bb_happy_hour_kreiranje)
        Me.bb_happy_hour.AddItem(Me.bb_happy_hour_aktiviranje)
        Me.bb_happy_hour.AddItem(Me.bb_happy_hour_kopiranje)
        '
        'bb_happy_hour_kreiranje
        '
        Me.bb_happy_hour_kreiranje.Caption = "Happy hour kreiranje"
        Me.bb_happy_hour_kreiranje.Name = "bb_happy_hour_kreiranje"
        '
        'bb_happy_hour_aktiviranje
        '
        Me.bb_happy_hour_aktiviranje.Caption = "Happy hour aktiviranje"
        Me.bb_happy_hour_aktiviranje.Name = "bb_happy_hour_aktiviranje"
        '
        'bb_happy_hour_kopiranje
        '
        Me.bb_happy_hour_kopiranje.Caption = "Happy hour kopiranje"
        Me.bb_happy_hour_kopiranje.Name = "bb_happy_hour_kopiranje"
        '
        'bb_akcije
        '
        Me.bb_akcije.Caption = "Akcije"
        Me.bb_akcije.Name = "bb_akcije"
        '
        'bb_rezervacije
        '
        Me.bb_rezervacije.Caption = "Rezervacije"
        Me.bb_rezervacije.Name = "bb_rezervacije"
        '
        'bb_info_poruke
        '
        Me.bb_info_poruke.Caption = "Info poruke"
        Me.bb_info_poruke.Name = "bb_info_poruke"
        '
        'bb_predef_poruke
        '
        Me.bb_predef_poruke.Caption = "Predef poruke"
        Me.bb_predef_poruke.Name = "bb_predef_poruke"
        '
        'bb_sankovi_uskladjenje
        '
        Me.bb_sankovi_uskladjenje.Caption = "Sankovi uskladjenje"
        Me.bb_sankovi_uskladjenje.Name = "bb_sankovi_uskladjenje"
        '
        'bb_orderman
        '
        Me.bb_orderman.Caption = "Orderman"
        Me.bb_orderman.Name = "bb_orderman"
        Me.bb_orderman.AddItem(Me.bb_orderman_prijava)
        Me.bb_orderman.AddItem(Me.bb_orderman_menu)
        '
        'bb_orderman_prijava
        '
        Me.bb_orderman_prijava.Caption = "Orderman prijava"
        Me.bb_orderman_prijava.Name = "bb_orderman_prijava"
        '
        'bb_orderman_menu
        '
        Me.bb_orderman_menu.Caption = "Orderman menu"
        Me.bb_orderman_menu.Name = "bb_orderman_menu"
        '
        'bb_sortiranje
        '
        Me.bb_sortiranje.Caption = "Sortiranje"
        Me.bb_sortiranje.Name = "bb_sortiranje"
        '
        'bb_tecaj
        '
        Me.bb_tecaj.Caption = "Tecaj"
        Me.bb_tecaj.Name = "bb_tecaj"
        '
        'TSLBLz
        '
        Me.TSLBLz.Caption = ""
        Me.TSLBLz.Name = "TSLBLz"
        '
        'tsConnectionstring
        '
        Me.tsConnectionstring.Caption = ""
        Me.tsConnectionstring.Name = "tsConnectionstring"
        '
        'bb_B2B
        '
        Me.bb_B2B.Caption = "B2B"
        Me.bb_B2B.Name = "bb_B2B"
        '
        'bb_pregled_artikala_u_sustavu
        '
        Me.bb_pregled_artikala_u_sustavu.Caption = "Pregled artikala u sustavu"
        Me.bb_pregled_artikala_u_sustavu.Name = "bb_pregled_artikala_u_sustavu"
        '
        'bb_ispis_normativa
        '
        Me.bb_ispis_normativa.Caption = "Ispis normativa"
        Me.bb_ispis_normativa.Name = "bb_ispis_normativa"
        '
        'bb_pregled_artikala_i_normativa
        '
        Me.bb_pregled_artikala_i_normativa.Caption = "Pregled artikala i normativa"
        Me.bb_pregled_artikala_i_normativa.Name = "bb_pregled_artikala_i_normativa"
        '
        'bb_pregled_ugo_artikala_bez_normativa
        '
        Me.bb_pregled_ugo_artikala_bez_normativa.Caption = "Pregled ugo artikala bez normativa"
        Me.bb_pregled_ugo_artikala_bez_normativa.Name = "bb_pregled_ugo_artikala_bez_normativa"
        '
        'bb_cjenik_ispis
        '
        Me.bb_cjenik_ispis.Caption = "Cjenik ispis"
        Me.bb_cjenik_ispis.Name = "bb_cjenik_ispis"
        '
        'bb_razlog_storna
        '
        Me.bb_razlog_storna.Caption = "Razlog storna"
        Me.bb_razlog_storna.Name = "bb_razlog_storna"
        '
        'bb_zapisnik
        '
        Me.bb_zapisnik.Caption = "Zapisnik"
        Me.bb_zapisnik.Name = "bb_zapisnik"
        '
        'bb_ambalaza
        '
        Me.bb_ambalaza.Caption = "Ambalaza"
        Me.bb_ambalaza.Name = "bb_ambalaza"
        '
        'bb_uskladjenje
        '
        Me.bb_uskladjenje.Caption = "Uskladjenje"
        Me.bb_uskladjenje.Name = "bb_uskladjenje"
        '
        'bb_transformacija_artikla
        '
        Me.bb_transformacija_artikla.Caption = "Transformacija artikla"
        Me.bb_transformacija_artikla.Name = "bb_transformacija_artikla"
        '
        'bb_email_adrese
        '
        Me.bb_email_adrese.Caption = "Email adrese"
        Me.bb_email_adrese.Name = "bb_email_adrese"
        '
        'bb_prijenos_drugi_sustavi
        '
        Me.bb_prijenos_drugi_sustavi.Caption = "Prijenos drugi sustavi"
        Me.bb_prijenos_drugi_sustavi.Name = "bb_prijenos_drugi_sustavi"
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_4dwand)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_syverel)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_boltano)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_nielsen)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_qiqo)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_ritam)
        Me.bb_prijenos_drugi_sustavi.AddItem(Me.bb_export_synesis)
        '
        'bb_export_4dwand
        '
        Me.bb_export_4dwand.Caption = "Export 4dwand"
        Me.bb_export_4dwand.Name = "bb_export_4dwand"
        '
        'bb_export_syverel
        '
        Me.bb_export_syverel.Caption = "Export syverel"
        Me.bb_export_syverel.Name = "bb_export_syverel"
        '
        'bb_export_boltano
        '
        Me.bb_export_boltano.Caption = "Export boltano"
        Me.bb_export_boltano.Name = "bb_export_boltano"
        '
        'bb_export_nielsen
        '
        Me.bb_export_nielsen.Caption = "Export nielsen"
        Me.bb_export_nielsen.Name = "bb_export_nielsen"
        '
        'bb_export_qiqo
        '
        Me.bb_export_qiqo.Caption = "Export qiqo"
        Me.bb_export_qiqo.Name = "bb_export_qiqo"
        '
        'bb_export_ritam
        '
        Me.bb_export_ritam.Caption = "Export ritam"
        Me.bb_export_ritam.Name = "bb_export_ritam"
        '
        'bb_export_synesis
        '
        Me.bb_export_synesis.Caption = "Export synesis"
        Me.bb_export_synesis.Name = "bb_export_synesis"
        '
        'bb_pregled_domumenata_vk
        '
        Me.bb_pregled_domumenata_vk.Caption = "Pregled domumenata vk"
        Me.bb_pregled_domumenata_vk.Name = "bb_pregled_domumenata_vk"
        '
        'bb_backup
        '
        Me.bb_backup.Caption = "Backup"
        Me.bb_backup.Name = "bb_backup"
        '
        'bb_azuriranje_nc
        '
        Me.bb_azuriranje_nc.Caption = "Azuriranje nc"
        Me.bb_azuriranje_nc.Name = "bb_azuriranje_nc"
        '
        'bb_azuriranje_normativa_za_prodanu_robu
        '
        Me.bb_azuriranje_normativa_za_prodanu_robu.Caption = "Azuriranje normativa za prodanu robu"
        Me.bb_azuriranje_normativa_za_prodanu_robu.Name = "bb_azuriranje_normativa_za_prodanu_robu"
        '
        'bb_kontrola_ispravak_normativa
        '
        Me.bb_kontrola_ispravak_normativa.Caption = "Kontrola ispravak normativa"
        Me.bb_kontrola_ispravak_normativa.Name = "bb_kontrola_ispravak_normativa"
        '
        'bb_azuriranje_zapisnika
        '
        Me.bb_azuriranje_zapisnika.Caption = "Azuriranje zapisnika"
        Me.bb_azuriranje_zapisnika.Name = "bb_azuriranje_zapisnika"
        '
        'bb_azuriranje_knjige_popisa
        '
        Me.bb_azuriranje_knjige_popisa.Caption = "Azuriranje knjige popisa"
        Me.bb_azuriranje_knjige_popisa.Name = "bb_azuriranje_knjige_popisa"
        '
        'bb_lock_perioda
        '
        Me.bb_lock_perioda.Caption = "Lock perioda"
        Me.bb_lock_perioda.Name = "bb_lock_perioda"
        '
        'bb_kreiranje_poc_stanja
        '
        Me.bb_kreiranje_poc_stanja.Caption = "Kreiranje poc stanja"
        Me.bb_kreiranje_poc_stanja.Name = "bb_kreiranje_poc_stanja"
        '
        'bb_azuriranje_ira
        '
        Me.bb_azuriranje_ira.Caption = "Azuriranje ira"
        Me.bb_azuriranje_ira.Name = "bb_azuriranje_ira"
        '
        'bb_unos_ulaznih_racuna
        '
        Me.bb_unos_ulaznih_racuna.Caption = "Unos ulaznih racuna"
        Me.bb_unos_ulaznih_racuna.Name = "bb_unos_ulaznih_racuna"
        '
        'bb_provjera_ulaznih_racuna
        '
        Me.bb_provjera_ulaznih_racuna.Caption = "Provjera ulaznih racuna"
        Me.bb_provjera_ulaznih_racuna.Name = "bb_provjera_ulaznih_racuna"
        '
        'bb_vracanje_cjenika_iz_arhive
        '
        Me.bb_vracanje_cjenika_iz_arhive.Caption = "Vracanje cjenika iz arhive"
        Me.bb_vracanje_cjenika_iz_arhive.Name = "bb_vracanje_cjenika_iz_arhive"
        '
        'bs_ispis_deklaracija
        '
        Me.bs_ispis_deklaracija.Caption = "Ispis deklaracija"
        Me.bs_ispis_deklaracija.Name = "bs_ispis_deklaracija"
        Me.bs_ispis_deklaracija.AddItem(Me.bb_deklaracije_iz_kalkulacija)
        Me.bs_ispis_deklaracija.AddItem(Me.bb_deklaracije_iz_kalkulacija_s_odabirom)
        Me.bs_ispis_deklaracija.AddItem(Me.bb_deklaracije_iz_cjenika)
        Me.bs_ispis_deklaracija.AddItem(Me.bb_deklaracije_iz_zapisnika)
        '
        'bb_deklaracije_iz_kalkulacija
        '
        Me.bb_deklaracije_iz_kalkulacija.Caption = "Deklaracije iz kalkulacija"
        Me.bb_deklaracije_iz_kalkulacija.Name = "bb_deklaracije_iz_kalkulacija"
        '
        'bb_deklaracije_iz_kalkulacija_s_odabirom
        '
        Me.bb_deklaracije_iz_kalkulacija_s_odabirom.Caption = "Deklaracije iz kalkulacija s odabirom"
        Me.bb_deklaracije_iz_kalkulacija_s_odabirom.Name = "bb_deklaracije_iz_kalkulacija_s_odabirom"
        '
        'bb_deklaracije_iz_cjenika
        '
        Me.bb_deklaracije_iz_cjenika.Caption = "Deklaracije iz cjenika"
        Me.bb_deklaracije_iz_cjenika.Name = "bb_deklaracije_iz_cjenika"
        '
        'bb_deklaracije_iz_zapisnika
        '
        Me.bb_deklaracije_iz_zapisnika.Caption = "Deklaracije iz zapisnika"
        Me.bb_deklaracije_iz_zapisnika.Name = "bb_deklaracije_iz_zapisnika"
        '
        'bs_vage
        '
        Me.bs_vage.Caption = "Vage"
        Me.bs_vage.Name = "bs_vage"
        Me.bs_vage.AddItem(Me.bb_prijenos_u_vage)
        Me.bs_vage.AddItem(Me.bb_ispis_sifri)
        '
        'bb_prijenos_u_vage
        '
        Me.bb_prijenos_u_vage.Caption = "Prijenos u vage"
        Me.bb_prijenos_u_vage.Name = "bb_prijenos_u_vage"
        '
        'bb_ispis_sifri
        '
        Me.bb_ispis_sifri.Caption = "Ispis sifri"
        Me.bb_ispis_sifri.Name = "bb_ispis_sifri"
        '
        'bb_inventurna_lista_bez_pripreme
        '
        Me.bb_inventurna_lista_bez_pripreme.Caption = "Inventurna lista bez pripreme"
        Me.bb_inventurna_lista_bez_pripreme.Name = "bb_inventurna_lista_bez_pripreme"
        '
        'bb_osnovni_podaci
        '
        Me.bb_osnovni_podaci.Caption = "Osnovni podaci"
        Me.bb_osnovni_podaci.Name = "bb_osnovni_podaci"
        '
        'bb_postavke
        '
        Me.bb_postavke.Caption = "Postavke"
        Me.bb_postavke.Name = "bb_postavke"
        '
        'btnPodaci1
        '
        Me.btnPodaci1.Caption = "Pristigli podaci"
        Me.btnPodaci1.Name = "btnPodaci1"
        '
        'btnPoruke
        '
        Me.btnPoruke.Caption = "Poruke"
        Me.btnPoruke.Name = "btnPoruke"
        '
        'be_skin
        '
        Me.be_skin.Caption = "Skin"
        Me.be_skin.Name = "be_skin"
        '
        'bb_stanje_sankova
        '
        Me.bb_stanje_sankova.Caption = "Stanje sankova"
        Me.bb_stanje_sankova.Name = "bb_stanje_sankova"
        '
        'bb_uskladi_sankove
        '
        Me.bb_uskladi_sankove.Caption = "Uskladi sankove"
        Me.bb_uskladi_sankove.Name = "bb_uskladi_sankove"
        '
        'bb_stanje_sankova_zbirno
        '
        Me.bb_stanje_sankova_zbirno.Caption = "Stanje sankova zbirno"
        Me.bb_stanje_sankova_zbirno.Name = "bb_stanje_sankova_zbirno"
        '
        'bb_stanje_skladista
        '
        Me.bb_stanje_skladista.Caption = "Stanje skladista"
        Me.bb_stanje_skladista.Name = "bb_stanje_skladista"
        '
        'bs_robni_pregledi
        '
        Me.bs_robni_pregledi.Caption = "Robni pregledi"
        Me.bs_robni_pregledi.Name = "bs_robni_pregledi"
        Me.bs_robni_pregledi.AddItem(Me.bb_robno_matrijalni_pregled)
        Me.bs_robni_pregledi.AddItem(Me.bb_ulazi_robe)
        Me.bs_robni_pregledi.AddItem(Me.bb_nabava_po_artiklima)
        Me.bs_robni_pregledi.AddItem(Me.bb_nabava_po_dobavljacu_i_artiklu)
        Me.bs_robni_pregledi.AddItem(Me.bb_ulaz_izlaz_ambalaze)
        '
        'bb_robno_matrijalni_pregled
        '
        Me.bb_robno_matrijalni_pregled.Caption = "Robno matrijalni pregled"
        Me.bb_robno_matrijalni_pregled.Name = "bb_robno_matrijalni_pregled"
        '
        'bb_ulazi_robe
        '
        Me.bb_ulazi_robe.Caption = "Ulazi robe"
        Me.bb_ulazi_robe.Name = "bb_ulazi_robe"
        '
        'bb_nabava_po_artiklima
        '
        Me.bb_nabava_po_artiklima.Caption = "Nabava po artiklima"
        Me.bb_nabava_po_artiklima.Name = "bb_nabava_po_artiklima"
        '
        'bb_nabava_po_dobavljacu_i_artiklu
        '
        Me.bb_nabava_po_dobavljacu_i_artiklu.Caption = "Nabava po dobavljacu i artiklu"
        Me.bb_nabava_po_dobavljacu_i_artiklu.Name = "bb_nabava_po_dobavljacu_i_artiklu"
        '
        'bb_ulaz_izlaz_ambalaze
        '
        Me.bb_ulaz_izlaz_ambalaze.Caption = "Ulaz izlaz ambalaze"
        Me.bb_ulaz_izlaz_ambalaze.Name = "bb_ulaz_izlaz_ambalaze"
        '
        'bs_financijski_pregledi
        '
        Me.bs_financijski_pregledi.Caption = "Financijski pregledi"
        Me.bs_financijski_pregledi.Name = "bs_financijski_pregledi"
        Me.bs_financijski_pregledi.AddItem(Me.bb_obracun_blagajne)
        Me.bs_financijski_pregledi.AddItem(Me.bb_vanjsko_knjizenje)
        Me.bs_financijski_pregledi.AddItem(Me.bb_porez_na_potrosnju)
        Me.bs_financijski_pregledi.AddItem(Me.bb_rekapitulacija_poreza_po_vrstama_placanja)
        Me.bs_financijski_pregledi.AddItem(Me.bb_promet_po_naplatnim_mjestima)
        '
        'bb_obracun_blagajne
        '
        Me.bb_obracun_blagajne.Caption = "Obracun blagajne"
        Me.bb_obracun_blagajne.Name = "bb_obracun_blagajne"
        '
        'bb_vanjsko_knjizenje
        '
        Me.bb_vanjsko_knjizenje.Caption = "Vanjsko knjizenje"
        Me.bb_vanjsko_knjizenje.Name = "bb_vanjsko_knjizenje"
        '
        'bb_porez_na_potrosnju
        '
        Me.bb_porez_na_potrosnju.Caption = "Porez na potrosnju"
        Me.bb_porez_na_potrosnju.Name = "bb_porez_na_potrosnju"
        '
        'bb_rekapitulacija_poreza_po_vrstama_placanja
        '
        Me.bb_rekapitulacija_poreza_po_vrstama_placanja.Caption = "Rekapitulacija poreza po vrstama placanja"
        Me.bb_rekapitulacija_poreza_po_vrstama_placanja.Name = "bb_rekapitulacija_poreza_po_vrstama_placanja"
        '
        'bb_promet_po_naplatnim_mjestima
        '
        Me.bb_promet_po_naplatnim_mjestima.Caption = "Promet po naplatnim mjestima"
        Me.bb_promet_po_naplatnim_mjestima.Name = "bb_promet_po_naplatnim_mjestima"
        '
        'bsi_pregled_prodaje
        '
        Me.bsi_pregled_prodaje.Caption = "Pregled prodaje"
        Me.bsi_pregled_prodaje.Name = "bsi_pregled_prodaje"
        Me.bsi_pregled_prodaje.AddItem(Me.bb_pregled_prodaje_zakljucene)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_pregled_prodaje_nezakljucene)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_prodaja_po_danima)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_prodaja_po_smjenama)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_zaliha_po_vrstama_dokumenata)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_nabava_artikla)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_promet_po_mjestima_troska)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_prodaja_artikla_po_vrsti_placanja)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_prodaja_detaljno)
        Me.bsi_pregled_prodaje.AddItem(Me.bb_promet_po_vrstama_placanja)
        '
        'bb_pregled_prodaje_zakljucene
        '
        Me.bb_pregled_prodaje_zakljucene.Caption = "Pregled prodaje zakljucene"
        Me.bb_pregled_prodaje_zakljucene.Name = "bb_pregled_prodaje_zakljucene"
        '
        'bb_pregled_prodaje_nezakljucene
        '
        Me.bb_pregled_prodaje_nezakljucene.Caption = "Pregled prodaje nezakljucene"
        Me.bb_pregled_prodaje_nezakljucene.Name = "bb_pregled_prodaje_nezakljucene"
        '
        'bb_prodaja_po_danima
        '
        Me.bb_prodaja_po_danima.Caption = "Prodaja po danima"
        Me.bb_prodaja_po_danima.Name = "bb_prodaja_po_danima"
        '
        'bb_prodaja_po_smjenama
        '
        Me.bb_prodaja_po_smjenama.Caption = "Prodaja po smjenama"
        Me.bb_prodaja_po_smjenama.Name = "bb_prodaja_po_smjenama"
        '
        'bb_zaliha_po_vrstama_dokumenata
        '
        Me.bb_zaliha_po_vrstama_dokumenata.Caption = "Zaliha po vrstama dokumenata"
        Me.bb_zaliha_po_vrstama_dokumenata.Name = "bb_zaliha_po_vrstama_dokumenata"
        '
        'bb_nabava_artikla
        '
        Me.bb_nabava_artikla.Caption = "Nabava artikla"
        Me.bb_nabava_artikla.Name = "bb_nabava_artikla"
        '
        'bb_promet_po_mjestima_troska
        '
        Me.bb_promet_po_mjestima_troska.Caption = "Promet po mjestima troska"
        Me.bb_promet_po_mjestima_troska.Name = "bb_promet_po_mjestima_troska"
        '
        'bb_prodaja_artikla_po_vrsti_placanja
        '
        Me.bb_prodaja_artikla_po_vrsti_placanja.Caption = "Prodaja artikla po vrsti placanja"
        Me.bb_prodaja_artikla_po_vrsti_placanja.Name = "bb_prodaja_artikla_po_vrsti_placanja"
        '
        'bb_prodaja_detaljno
        '
        Me.bb_prodaja_detaljno.Caption = "Prodaja detaljno"
        Me.bb_prodaja_detaljno.Name = "bb_prodaja_detaljno"
        '
        'bb_promet_po_vrstama_placanja
        '
        Me.bb_promet_po_vrstama_placanja.Caption = "Promet po vrstama placanja"
        Me.bb_promet_po_vrstama_placanja.Name = "bb_promet_po_vrstama_placanja"
        '
        'bs_pregled_racuna
        '
        Me.bs_pregled_racuna.Caption = "Pregled racuna"
        Me.bs_pregled_racuna.Name = "bs_pregled_racuna"
        Me.bs_pregled_racuna.AddItem(Me.bb_rekapitulacija_po_naplatnom_mjestu)
        Me.bs_pregled_racuna.AddItem(Me.bb_pregled_virmanskih_racuna)
        Me.bs_pregled_racuna.AddItem(Me.bb_r1_racuni)
        Me.bs_pregled_racuna.AddItem(Me.bb_pregled_storno_racuna)
        Me.bs_pregled_racuna.AddItem(Me.bb_broj_izdanih_racuna_po_grupi_artikala)
        Me.bs_pregled_racuna.AddItem(Me.bb_racuni_vremenski)
        Me.bs_pregled_racuna.AddItem(Me.bb_specifikacija_izdanih_racuna)
        '
        'bb_rekapitulacija_po_naplatnom_mjestu
        '
        Me.bb_rekapitulacija_po_naplatnom_mjestu.Caption = "Rekapitulacija po naplatnom mjestu"
        Me.bb_rekapitulacija_po_naplatnom_mjestu.Name = "bb_rekapitulacija_po_naplatnom_mjestu"
        '
        'bb_pregled_virmanskih_racuna
        '
        Me.bb_pregled_virmanskih_racuna.Caption = "Pregled virmanskih racuna"
        Me.bb_pregled_virmanskih_racuna.Name = "bb_pregled_virmanskih_racuna"
        '
        'bb_r1_racuni
        '
        Me.bb_r1_racuni.Caption = "R1 racuni"
        Me.bb_r1_racuni.Name = "bb_r1_racuni"
        '
        'bb_pregled_storno_racuna
        '
        Me.bb_pregled_storno_racuna.Caption = "Pregled storno racuna"
        Me.bb_pregled_storno_racuna.Name = "bb_pregled_storno_racuna"
        '
        'bb_broj_izdanih_racuna_po_grupi_artikala
        '
        Me.bb_broj_izdanih_racuna_po_grupi_artikala.Caption = "Broj izdanih racuna po grupi artikala"
        Me.bb_broj_izdanih_racuna_po_grupi_artikala.Name = "bb_broj_izdanih_racuna_po_grupi_artikala"
        '
        'bb_racuni_vremenski
        '
        Me.bb_racuni_vremenski.Caption = "Racuni vremenski"
        Me.bb_racuni_vremenski.Name = "bb_racuni_vremenski"
        '
        'bb_specifikacija_izdanih_racuna
        '
        Me.bb_specifikacija_izdanih_racuna.Caption = "Specifikacija izdanih racuna"
        Me.bb_specifikacija_izdanih_racuna.Name = "bb_specifikacija_izdanih_racuna"
        '
        'bs_dokumenti
        '
        Me.bs_dokumenti.Caption = "Dokumenti"
        Me.bs_dokumenti.Name = "bs_dokumenti"
        Me.bs_dokumenti.AddItem(Me.bb_rekapitulacija_dokumenata)
        Me.bs_dokumenti.AddItem(Me.bb_knjiga_popisa_i_zakljucno_stanje)
        Me.bs_dokumenti.AddItem(Me.bb_knjiga_popisa)
        Me.bs_dokumenti.AddItem(Me.bb_medjuskladisni_izlazi_bez_ulaza)
        Me.bs_dokumenti.AddItem(Me.bb_ure_ire_kartice_partnera)
        Me.bs_dokumenti.AddItem(Me.bb_slijedivost_zaprimanja_robe)
        '
        'bb_rekapitulacija_dokumenata
        '
        Me.bb_rekapitulacija_dokumenata.Caption = "Rekapitulacija dokumenata"
        Me.bb_rekapitulacija_dokumenata.Name = "bb_rekapitulacija_dokumenata"
        '
        'bb_knjiga_popisa_i_zakljucno_stanje
        '
        Me.bb_knjiga_popisa_i_zakljucno_stanje.Caption = "Knjiga popisa i zakljucno stanje"
        Me.bb_knjiga_popisa_i_zakljucno_stanje.Name = "bb_knjiga_popisa_i_zakljucno_stanje"
        '
        'bb_knjiga_popisa
        '
        Me.bb_knjiga_popisa.Caption = "Knjiga popisa"
        Me.bb_knjiga_popisa.Name = "bb_knjiga_popisa"
        '
        'bb_medjuskladisni_izlazi_bez_ulaza
        '
        Me.bb_medjuskladisni_izlazi_bez_ulaza.Caption = "Medjuskladisni izlazi bez ulaza"
        Me.bb_medjuskladisni_izlazi_bez_ulaza.Name = "bb_medjuskladisni_izlazi_bez_ulaza"
        '
        'bb_ure_ire_kartice_partnera
        '
        Me.bb_ure_ire_kartice_partnera.Caption = "Ure ire kartice partnera"
        Me.bb_ure_ire_kartice_partnera.Name = "bb_ure_ire_kartice_partnera"
        '
        'bb_slijedivost_zaprimanja_robe
        '
        Me.bb_slijedivost_zaprimanja_robe.Caption = "Slijedivost zaprimanja robe"
        Me.bb_slijedivost_zaprimanja_robe.Name = "bb_slijedivost_zaprimanja_robe"
        '
        'bs_pregled_kalkulacija
        '
        Me.bs_pregled_kalkulacija.Caption = "Pregled kalkulacija"
        Me.bs_pregled_kalkulacija.Name = "bs_pregled_kalkulacija"
        Me.bs_pregled_kalkulacija.AddItem(Me.bb_kalkulacije_po_dobavljacu)
        Me.bs_pregled_kalkulacija.AddItem(Me.bb_kalkulacije_po_artiklu)
        Me.bs_pregled_kalkulacija.AddItem(Me.bb_proizvodne_kalkulacije)
        '
        'bb_kalkulacije_po_dobavljacu
        '
        Me.bb_kalkulacije_po_dobavljacu.Caption = "Kalkulacije po dobavljacu"
        Me.bb_kalkulacije_po_dobavljacu.Name = "bb_kalkulacije_po_dobavljacu"
        '
        'bb_kalkulacije_po_artiklu
        '
        Me.bb_kalkulacije_po_artiklu.Caption = "Kalkulacije po artiklu"
        Me.bb_kalkulacije_po_artiklu.Name = "bb_kalkulacije_po_artiklu"
        '
        'bb_proizvodne_kalkulacije
        '
        Me.bb_proizvodne_kalkulacije.Caption = "Proizvodne kalkulacije"
        Me.bb_proizvodne_kalkulacije.Name = "bb_proizvodne_kalkulacije"
        '
        'bs_pregled_zaliha
        '
        Me.bs_pregled_zaliha.Caption = "Pregled zaliha"
        Me.bs_pregled_zaliha.Name = "bs_pregled_zaliha"
        Me.bs_pregled_zaliha.AddItem(Me.bb_stanje_zaliha)
        Me.bs_pregled_zaliha.AddItem(Me.bb_skladisna_kartica)
        Me.bs_pregled_zaliha.AddItem(Me.bb_stanje_zaliha_bez_nc)
        Me.bs_pregled_zaliha.AddItem(Me.bb_zalihe_na_udaljenim_mt)
        Me.bs_pregled_zaliha.AddItem(Me.bb_robno_financijski_pregled_zaliha)
        Me.bs_pregled_zaliha.AddItem(Me.bb_usporedni_pregled_utroska_po_mt)
        Me.bs_pregled_zaliha.AddItem(Me.bb_pregled_uskladjenja_zaliha)
        '
        'bb_stanje_zaliha
        '
        Me.bb_stanje_zaliha.Caption = "Stanje zaliha"
        Me.bb_stanje_zaliha.Name = "bb_stanje_zaliha"
        '
        'bb_skladisna_kartica
        '
        Me.bb_skladisna_kartica.Caption = "Skladisna kartica"
        Me.bb_skladisna_kartica.Name = "bb_skladisna_kartica"
        '
        'bb_stanje_zaliha_bez_nc
        '
        Me.bb_stanje_zaliha_bez_nc.Caption = "Stanje zaliha bez nc"
        Me.bb_stanje_zaliha_bez_nc.Name = "bb_stanje_zaliha_bez_nc"
        '
        'bb_zalihe_na_udaljenim_mt
        '
        Me.bb_zalihe_na_udaljenim_mt.Caption = "Zalihe na udaljenim mt"
        Me.bb_zalihe_na_udaljenim_mt.Name = "bb_zalihe_na_udaljenim_mt"
        '
        'bb_robno_financijski_pregled_zaliha
        '
        Me.bb_robno_financijski_pregled_zaliha.Caption = "Robno financijski pregled zaliha"
        Me.bb_robno_financijski_pregled_zaliha.Name = "bb_robno_financijski_pregled_zaliha"
        '
        'bb_usporedni_pregled_utroska_po_mt
        '
        Me.bb_usporedni_pregled_utroska_po_mt.Caption = "Usporedni pregled utroska po mt"
        Me.bb_usporedni_pregled_utroska_po_mt.Name = "bb_usporedni_pregled_utroska_po_mt"
        '
        'bb_pregled_uskladjenja_zaliha
        '
        Me.bb_pregled_uskladjenja_zaliha.Caption = "Pregled uskladjenja zaliha"
        Me.bb_pregled_uskladjenja_zaliha.Name = "bb_pregled_uskladjenja_zaliha"
        '
        'bs_management
        '
        Me.bs_management.Caption = "Management"
        Me.bs_management.Name = "bs_management"
        Me.bs_management.AddItem(Me.bb_prvi_i_maksimalni_odlazak_u_minus)
        Me.bs_management.AddItem(Me.bb_evidencija_radnog_vremena)
        Me.bs_management.AddItem(Me.bb_realizacija_po_operaterima)
        Me.bs_management.AddItem(Me.bb_pregled_narudzbi)
        Me.bs_management.AddItem(Me.bb_minimalne_kolicine)
        Me.bs_management.AddItem(Me.bb_popusti_u_periodu)
        Me.bs_management.AddItem(Me.bb_popusti_u_periodu_detaljno)
        Me.bs_management.AddItem(Me.bb_ostvarena_razlika_u_cijeni)
        Me.bs_management.AddItem(Me.bb_koristenje_konzumacije)
        Me.bs_management.AddItem(Me.bb_koristenje_reprezentacije)
        Me.bs_management.AddItem(Me.bb_usporedni_pregled_cijena_po_mt)
        Me.bs_management.AddItem(Me.bb_subvencionirana_prehrana)
        Me.bs_management.AddItem(Me.bb_dostava_po_dostavljacu)
        Me.bs_management.AddItem(Me.bb_promet_jutro_dan_noc)
        Me.bs_management.AddItem(Me.bb_prodaja_grupe_artikala_u_odnosu_na_promet)
        Me.bs_management.AddItem(Me.bb_proizvedeni_i_utroseni_artikli)
        Me.bs_management.AddItem(Me.bb_proizvedeni_artikli_sa_stanjem)
        Me.bs_management.AddItem(Me.bb_prodaja_menu_artikala)
        Me.bs_management.AddItem(Me.bb_statistika_artikla)
        Me.bs_management.AddItem(Me.bb_prodaja_mt_godina_mjesec)
        Me.bs_management.AddItem(Me.bb_prometi_po_kupcima)
        Me.bs_management.AddItem(Me.bb_pregled_prodaje_po_satima)
        Me.bs_management.AddItem(Me.bb_graficki_pregled_prodaje_po_satima)
        Me.bs_management.AddItem(Me.bb_neprodani_artikli)
        '
        'bb_prvi_i_maksimalni_odlazak_u_minus
        '
        Me.bb_prvi_i_maksimalni_odlazak_u_minus.Caption = "Prvi i maksimalni odlazak u minus"
        Me.bb_prvi_i_maksimalni_odlazak_u_minus.Name = "bb_prvi_i_maksimalni_odlazak_u_minus"
        '
        'bb_evidencija_radnog_vremena
        '
        Me.bb_evidencija_radnog_vremena.Caption = "Evidencija radnog vremena"
        Me.bb_evidencija_radnog_vremena.Name = "bb_evidencija_radnog_vremena"
        '
        'bb_realizacija_po_operaterima
        '
        Me.bb_realizacija_po_operaterima.Caption = "Realizacija po operaterima"
        Me.bb_realizacija_po_operaterima.Name = "bb_realizacija_po_operaterima"
        '
        'bb_pregled_narudzbi
        '
        Me.bb_pregled_narudzbi.Caption = "Pregled narudzbi"
        Me.bb_pregled_narudzbi.Name = "bb_pregled_narudzbi"
        '
        'bb_minimalne_kolicine
        '
        Me.bb_minimalne_kolicine.Caption = "Minimalne kolicine"
        Me.bb_minimalne_kolicine.Name = "bb_minimalne_kolicine"
        '
        'bb_popusti_u_periodu
        '
        Me.bb_popusti_u_periodu.Caption = "Popusti u periodu"
        Me.bb_popusti_u_periodu.Name = "bb_popusti_u_periodu"
        '
        'bb_popusti_u_periodu_detaljno
        '
        Me.bb_popusti_u_periodu_detaljno.Caption = "Popusti u periodu detaljno"
        Me.bb_popusti_u_periodu_detaljno.Name = "bb_popusti_u_periodu_detaljno"
        '
        'bb_ostvarena_razlika_u_cijeni
        '
        Me.bb_ostvarena_razlika_u_cijeni.Caption = "Ostvarena razlika u cijeni"
        Me.bb_ostvarena_razlika_u_cijeni.Name = "bb_ostvarena_razlika_u_cijeni"
        '
        'bb_koristenje_konzumacije
        '
        Me.bb_koristenje_konzumacije.Caption = "Koristenje konzumacije"
        Me.bb_koristenje_konzumacije.Name = "bb_koristenje_konzumacije"
        '
        'bb_koristenje_reprezentacije
        '
        Me.bb_koristenje_reprezentacije.Caption = "Koristenje reprezentacije"
        Me.bb_koristenje_reprezentacije.Name = "bb_koristenje_reprezentacije"
        '
        'bb_loyalty_kartice
        '
        Me.bb_loyalty_kartice.Caption = "Loyalty kartice"
        Me.bb_loyalty_kartice.Name = "bb_loyalty_kartice"
        '
        'bb_usporedni_pregled_cijena_po_mt
        '
        Me.bb_usporedni_pregled_cijena_po_mt.Caption = "Usporedni pregled cijena po mt"
        Me.bb_usporedni_pregled_cijena_po_mt.Name = "bb_usporedni_pregled_cijena_po_mt"
        '
        'bb_subvencionirana_prehrana
        '
        Me.bb_subvencionirana_prehrana.Caption = "Subvencionirana prehrana"
        Me.bb_subvencionirana_prehrana.Name = "bb_subvencionirana_prehrana"
        '
        'bb_dostava_po_dostavljacu
        '
        Me.bb_dostava_po_dostavljacu.Caption = "Dostava po dostavljacu"
        Me.bb_dostava_po_dostavljacu.Name = "bb_dostava_po_dostavljacu"
        '
        'bb_promet_jutro_dan_noc
        '
        Me.bb_promet_jutro_dan_noc.Caption = "Promet jutro dan noc"
        Me.bb_promet_jutro_dan_noc.Name = "bb_promet_jutro_dan_noc"
        '
        'bb_prodaja_grupe_artikala_u_odnosu_na_promet
        '
        Me.bb_prodaja_grupe_artikala_u_odnosu_na_promet.Caption = "Prodaja grupe artikala u odnosu na promet"
        Me.bb_prodaja_grupe_artikala_u_odnosu_na_promet.Name = "bb_prodaja_grupe_artikala_u_odnosu_na_promet"
        '
        'bb_proizvedeni_i_utroseni_artikli
        '
        Me.bb_proizvedeni_i_utroseni_artikli.Caption = "Proizvedeni i utroseni artikli"
        Me.bb_proizvedeni_i_utroseni_artikli.Name = "bb_proizvedeni_i_utroseni_artikli"
        '
        'bb_proizvedeni_artikli_sa_stanjem
        '
        Me.bb_proizvedeni_artikli_sa_stanjem.Caption = "Proizvedeni artikli sa stanjem"
        Me.bb_proizvedeni_artikli_sa_stanjem.Name = "bb_proizvedeni_artikli_sa_stanjem"
        '
        'bb_prodaja_menu_artikala
        '
        Me.bb_prodaja_menu_artikala.Caption = "Prodaja menu artikala"
        Me.bb_prodaja_menu_artikala.Name = "bb_prodaja_menu_artikala"
        '
        'bb_statistika_artikla
        '
        Me.bb_statistika_artikla.Caption = "Statistika artikla"
        Me.bb_statistika_artikla.Name = "bb_statistika_artikla"
        '
        'bb_prodaja_mt_godina_mjesec
        '
        Me.bb_prodaja_mt_godina_mjesec.Caption = "Prodaja mt godina mjesec"
        Me.bb_prodaja_mt_godina_mjesec.Name = "bb_prodaja_mt_godina_mjesec"
        '
        'bb_prometi_po_kupcima
        '
        Me.bb_prometi_po_kupcima.Caption = "Prometi po kupcima"
        Me.bb_prometi_po_kupcima.Name = "bb_prometi_po_kupcima"
        '
        'bb_pregled_prodaje_po_satima
        '
        Me.bb_pregled_prodaje_po_satima.Caption = "Pregled prodaje po satima"
        Me.bb_pregled_prodaje_po_satima.Name = "bb_pregled_prodaje_po_satima"
        '
        'bb_graficki_pregled_prodaje_po_satima
        '
        Me.bb_graficki_pregled_prodaje_po_satima.Caption = "Graficki pregled prodaje po satima"
        Me.bb_graficki_pregled_prodaje_po_satima.Name = "bb_graficki_pregled_prodaje_po_satima"
        '
        'bb_neprodani_artikli
        '
        Me.bb_neprodani_artikli.Caption = "Neprodani artikli"
        Me.bb_neprodani_artikli.Name = "bb_neprodani_artikli"
        '
        'bb_one_click
        '
        Me.bb_one_click.Caption = "One click"
        Me.bb_one_click.Name = "bb_one_click"
        '
        'bs_aktualni_podaci
        '
        Me.bs_aktualni_podaci.Caption = "Aktualni podaci"
        Me.bs_aktualni_podaci.Name = "bs_aktualni_podaci"
        Me.bs_aktualni_podaci.AddItem(Me.bb_otvoreni_stolovi)
        Me.bs_aktualni_podaci.AddItem(Me.bb_stanje_sankova)
        Me.bs_aktualni_podaci.AddItem(Me.bb_stanje_sankova_zbirno)
        Me.bs_aktualni_podaci.AddItem(Me.bb_stanje_skladista)
        '
        'bb_otvoreni_stolovi
        '
        Me.bb_otvoreni_stolovi.Caption = "Otvoreni stolovi"
        Me.bb_otvoreni_stolovi.Name = "bb_otvoreni_stolovi"
        '
        'bb_direktna_komunikacija
        '
        Me.bb_direktna_komunikacija.Caption = "Direktna komunikacija"
        Me.bb_direktna_komunikacija.Name = "bb_direktna_komunikacija"
        '
        'bb_usporedba_i_sync
        '
        Me.bb_usporedba_i_sync.Caption = "Usporedba i sync"
        Me.bb_usporedba_i_sync.Name = "bb_usporedba_i_sync"
        '
        'bb_prijenos_etiketa
        '
        Me.bb_prijenos_etiketa.Caption = "Prijenos etiketa"
        Me.bb_prijenos_etiketa.Name = "bb_prijenos_etiketa"
        '
        'bb_otvaranje_dana
        '
        Me.bb_otvaranje_dana.Caption = "Otvaranje dana"
        Me.bb_otvaranje_dana.Name = "bb_otvaranje_dana"
        '
        'bb_log
        '
        Me.bb_log.Caption = "Log"
        Me.bb_log.Name = "bb_log"
        '
        'bb_update_baze
        '
        Me.bb_update_baze.Caption = "Update baze"
        Me.bb_update_baze.Name = "bb_update_baze"
        '
        'bb_pomocne_funkcije
        '
        Me.bb_pomocne_funkcije.Caption = "Pomocne funkcije"
        Me.bb_pomocne_funkcije.Name = "bb_pomocne_funkcije"
        '
        'bb_pos_printeri
        '
        Me.bb_pos_printeri.Caption = "Pos printeri"
        Me.bb_pos_printeri.Name = "bb_pos_printeri"
        '
        'bb_azur_mprnorm
        '
        Me.bb_azur_mprnorm.Caption = "Azur mprnorm"
        Me.bb_azur_mprnorm.Name = "bb_azur_mprnorm"
        '
        'bb_azur_mprporezi
        '
        Me.bb_azur_mprporezi.Caption = "Azur mprporezi"
        Me.bb_azur_mprporezi.Name = "bb_azur_mprporezi"
        '
        'bb_ispravak_inventure
        '
        Me.bb_ispravak_inventure.Caption = "Ispravak inventure"
        Me.bb_ispravak_inventure.Name = "bb_ispravak_inventure"
        '
        'bb_udaljene_konekcije
        '
        Me.bb_udaljene_konekcije.Caption = "Udaljene konekcije"
        Me.bb_udaljene_konekcije.Name = "bb_udaljene_konekcije"
        '
        'bb_definirqanje_dozvola_rada_po_mt
        '
        Me.bb_definirqanje_dozvola_rada_po_mt.Caption = "Definirqanje dozvola rada po mt"
        Me.bb_definirqanje_dozvola_rada_po_mt.Name = "bb_definirqanje_dozvola_rada_po_mt"
        '
        'bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku
        '
        Me.bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku.Caption = "Brisi sve artikle koji nisu u aktivnom cjeniku"
        Me.bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku.Name = "bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku"
        '
        'bb_retroaktivno_postavi_datume_na_dokumentima
        '
        Me.bb_retroaktivno_postavi_datume_na_dokumentima.Caption = "Retroaktivno postavi datume na dokumentima"
        Me.bb_retroaktivno_postavi_datume_na_dokumentima.Name = "bb_retroaktivno_postavi_datume_na_dokumentima"
        '
        'bb_test_fiscalphone
        '
        Me.bb_test_fiscalphone.Caption = "Test fiscalphone"
        Me.bb_test_fiscalphone.Name = "bb_test_fiscalphone"
        '
        'bb_kreiraj_EAN_nasumice
        '
        Me.bb_kreiraj_EAN_nasumice.Caption = "Kreiraj EAN nasumice"
        Me.bb_kreiraj_EAN_nasumice.Name = "bb_kreiraj_EAN_nasumice"
        '
        'bs_ostalo
        '
        Me.bs_ostalo.Caption = "Ostalo"
        Me.bs_ostalo.Name = "bs_ostalo"
        Me.bs_ostalo.AddItem(Me.BarButtonItem1)
        Me.bs_ostalo.AddItem(Me.BarButtonItem2)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Stavi glavni EAN"
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'bb_genereiranje_MPRMenu_iz_menudesignera
        '
        Me.bb_genereiranje_MPRMenu_iz_menudesignera.Caption = "Genereiranje MPRMenu iz menudesignera"
        Me.bb_genereiranje_MPRMenu_iz_menudesignera.Name = "bb_genereiranje_MPRMenu_iz_menudesignera"
        '
        'bb_kontrola_mprnorm_za_menu_artikle
        '
        Me.bb_kontrola_mprnorm_za_menu_artikle.Caption = "Kontrola mprnorm za menu artikle"
        Me.bb_kontrola_mprnorm_za_menu_artikle.Name = "bb_kontrola_mprnorm_za_menu_artikle"
        '
        'bsi_user
        '
        Me.bsi_user.Caption = ""
        Me.bsi_user.Name = "bsi_user"
        '
        'bb_zatvaranje_dana
        '
        Me.bb_zatvaranje_dana.Caption = "Zatvaranje dana"
        Me.bb_zatvaranje_dana.Name = "bb_zatvaranje_dana"
        '
        'bb_promjena_djelatnika
        '
        Me.bb_promjena_djelatnika.Caption = "Promjena djelatnika"
        Me.bb_promjena_djelatnika.Name = "bb_promjena_djelatnika"
        '
        'btnPodaciLorraren1
        '
        Me.btnPodaciLorraren1.Caption = "Pristigli podaci Lorraren"
        Me.btnPodaciLorraren1.Name = "btnPodaciLorraren1"
        '
        'btnPodaciLorraren
        '
        Me.btnPodaciLorraren.Caption = "Podaci Lorraren"
        Me.btnPodaciLorraren.Name = "btnPodaciLorraren"
        '
        'lblPostojiNovijaVerzija
        '
        Me.lblPostojiNovijaVerzija.Caption = ""
        Me.lblPostojiNovijaVerzija.Name = "lblPostojiNovijaVerzija"
        '
        'bb_helpdesk
        '
        Me.bb_helpdesk.Caption = "Helpdesk"
        Me.bb_helpdesk.Name = "bb_helpdesk"
        '
        'bei_helpdesk
        '
        Me.bei_helpdesk.Caption = "Helpdesk"
        Me.bei_helpdesk.Name = "bei_helpdesk"
        '
        'bei_helpdesk_link
        '
        Me.bei_helpdesk_link.Caption = "Helpdesk link"
        Me.bei_helpdesk_link.Name = "bei_helpdesk_link"
        '
        'bb_obracun_kala
        '
        Me.bb_obracun_kala.Caption = "Obracun kala"
        Me.bb_obracun_kala.Name = "bb_obracun_kala"
        '
        'bb_nabava_po_dobavljacu
        '
        Me.bb_nabava_po_dobavljacu.Caption = "Nabava po dobavljacu"
        Me.bb_nabava_po_dobavljacu.Name = "bb_nabava_po_dobavljacu"
        '
        'bb_evidencija_plavog_dizela
        '
        Me.bb_evidencija_plavog_dizela.Caption = "Evidencija plavog dizela"
        Me.bb_evidencija_plavog_dizela.Name = "bb_evidencija_plavog_dizela"
        '
        'bb_uvoz_studentske_prehrane
        '
        Me.bb_uvoz_studentske_prehrane.Caption = "Uvoz studentske prehrane"
        Me.bb_uvoz_studentske_prehrane.Name = "bb_uvoz_studentske_prehrane"
        '
        'bb_financijski_indexi
        '
        Me.bb_financijski_indexi.Caption = "Financijski indexi"
        Me.bb_financijski_indexi.Name = "bb_financijski_indexi"
        '
        'bb_pregled_prometa_po_sankovima
        '
        Me.bb_pregled_prometa_po_sankovima.Caption = "Pregled prometa po sankovima"
        Me.bb_pregled_prometa_po_sankovima.Name = "bb_pregled_prometa_po_sankovima"
        '
        'bb_BH_knjiga_sanka
        '
        Me.bb_BH_knjiga_sanka.Caption = "BH knjiga sanka"
        Me.bb_BH_knjiga_sanka.Name = "bb_BH_knjiga_sanka"
        '
        'bb_BH_kalkulacija_hrane
        '
        Me.bb_BH_kalkulacija_hrane.Caption = "BH kalkulacija hrane"
        Me.bb_BH_kalkulacija_hrane.Name = "bb_BH_kalkulacija_hrane"
        '
        'bb_realizacija_po_identifikatorima
        '
        Me.bb_realizacija_po_identifikatorima.Caption = "Realizacija po identifikatorima"
        Me.bb_realizacija_po_identifikatorima.Name = "bb_realizacija_po_identifikatorima"
        '
        'bb_spajanje_artikala
        '
        Me.bb_spajanje_artikala.Caption = "Spajanje artikala"
        Me.bb_spajanje_artikala.Name = "bb_spajanje_artikala"
        '
        'bb_dostavljaci
        '
        Me.bb_dostavljaci.Caption = "Dostavljaci"
        Me.bb_dostavljaci.Name = "bb_dostavljaci"
        '
        'BarEditItem1
        '
        Me.BarEditItem1.Caption = "B2B"
        Me.BarEditItem1.Name = "BarEditItem1"
        '
        'bc_bez_B2B
        '
        Me.bc_bez_B2B.Caption = "Bez B2B"
        Me.bc_bez_B2B.Name = "bc_bez_B2B"
        '
        'bb_stanje_zaliha_trg
        '
        Me.bb_stanje_zaliha_trg.Caption = "Stanje zaliha trg"
        Me.bb_stanje_zaliha_trg.Name = "bb_stanje_zaliha_trg"
        '
        'bb_knjiga_prometa_ugostiteljstvo
        '
        Me.bb_knjiga_prometa_ugostiteljstvo.Caption = "Knjiga prometa ugostiteljstvo"
        Me.bb_knjiga_prometa_ugostiteljstvo.Name = "bb_knjiga_prometa_ugostiteljstvo"
        '
        'bb_prodaja_po_grupama
        '
        Me.bb_prodaja_po_grupama.Caption = "Prodaja po grupama"
        Me.bb_prodaja_po_grupama.Name = "bb_prodaja_po_grupama"
        '
        'bb_konzumcija_osoblja
        '
        Me.bb_konzumcija_osoblja.Caption = "Konzumcija osoblja"
        Me.bb_konzumcija_osoblja.Name = "bb_konzumcija_osoblja"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "RFID konverzija"
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'bb_def_sheme_knjizenje
        '
        Me.bb_def_sheme_knjizenje.Caption = "Def sheme knjizenje"
        Me.bb_def_sheme_knjizenje.Name = "bb_def_sheme_knjizenje"
        Me.bb_def_sheme_knjizenje.AddItem(Me.bb_def_sheme_knjiz)
        Me.bb_def_sheme_knjizenje.AddItem(Me.bb_grupe_konta)
        '
        'bb_def_sheme_knjiz
        '
        Me.bb_def_sheme_knjiz.Caption = "Def sheme knjiz"
        Me.bb_def_sheme_knjiz.Name = "bb_def_sheme_knjiz"
        '
        'bb_grupe_konta
        '
        Me.bb_grupe_konta.Caption = "Grupe konta"
        Me.bb_grupe_konta.Name = "bb_grupe_konta"
        Me.be_skin.Edit = Me.RepositoryItemComboBox1
        Me.bei_helpdesk.Edit = Me.RepositoryItemTextEdit1
        Me.bei_helpdesk_link.Edit = Me.RepositoryItemTextEdit2
        Me.BarEditItem1.Edit = Me.RepositoryItemTextEdit3
        '
        'rp_maticni_podaci
        '
        Me.rp_maticni_podaci.Text = "Matični podaci"
        Me.rp_maticni_podaci.Name = "rp_maticni_podaci"
        Me.rp_maticni_podaci.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rp_adresari, Me.rp_artikli_usluge, Me.rp_loyality, Me.rp_definicije, Me.rp_porezi, Me.rp_tecaj})
        '
        'rp_adresari
        '
        Me.rp_adresari.Text = "Adresari"
        Me.rp_adresari.Name = "rp_adresari"
        Me.rp_adresari.ItemLinks.Add(Me.bb_adresar)
        Me.rp_adresari.ItemLinks.Add(Me.bb_adresar_evidencijski)
        Me.rp_adresari.ItemLinks.Add(Me.bb_adresar_dostava)
        Me.rp_adresari.ItemLinks.Add(Me.bb_email_adrese)
        Me.rp_adresari.ItemLinks.Add(Me.bb_dostavljaci)
        '
        'rp_artikli_usluge
        '
        Me.rp_artikli_usluge.Text = "Artikli i usluge"
        Me.rp_artikli_usluge.Name = "rp_artikli_usluge"
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_artikli)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_normativi)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_cjenik)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_brzi_unos)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_odjeli)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_jmj)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_ambalaza)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_transformacija_artikla)
        Me.rp_artikli_usluge.ItemLinks.Add(Me.bb_spajanje_artikala)
        '
        'rp_loyality
        '
        Me.rp_loyality.Text = "Loyalty"
        Me.rp_loyality.Name = "rp_loyality"
        Me.rp_loyality.ItemLinks.Add(Me.bb_loyalty)
        Me.rp_loyality.ItemLinks.Add(Me.bb_kartice_reprezentacije)
        '
        'rp_definicije
        '
        Me.rp_definicije.Text = "Definicije"
        Me.rp_definicije.Name = "rp_definicije"
        Me.rp_definicije.ItemLinks.Add(Me.bb_mt_brivovik_djelatnici)
        Me.rp_definicije.ItemLinks.Add(Me.bb_vrste_placanja)
        Me.rp_definicije.ItemLinks.Add(Me.bb_gastro_opcije)
        Me.rp_definicije.ItemLinks.Add(Me.bb_identifikatori)
        Me.rp_definicije.ItemLinks.Add(Me.bb_razlog_storna)
        Me.rp_definicije.ItemLinks.Add(Me.bb_definirqanje_dozvola_rada_po_mt)
        Me.rp_definicije.ItemLinks.Add(Me.bb_def_sheme_knjizenje)
        '
        'rp_porezi
        '
        Me.rp_porezi.Text = "Porezi"
        Me.rp_porezi.Name = "rp_porezi"
        Me.rp_porezi.ItemLinks.Add(Me.bb_pdv)
        Me.rp_porezi.ItemLinks.Add(Me.bb_pp_grupe)
        Me.rp_porezi.ItemLinks.Add(Me.bb_pdv_oslobodjenja)
        '
        'rp_tecaj
        '
        Me.rp_tecaj.Text = "Tečaj"
        Me.rp_tecaj.Name = "rp_tecaj"
        Me.rp_tecaj.ItemLinks.Add(Me.bb_tecaj)
        '
        'rp_dokumenti
        '
        Me.rp_dokumenti.Text = "Dokumenti"
        Me.rp_dokumenti.Name = "rp_dokumenti"
        Me.rp_dokumenti.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpg_ugostiteljstvo_dokumenti, Me.rpg_trgovina_dokumenti, Me.rp_ulazni_racuni})
        '
        'rpg_ugostiteljstvo_dokumenti
        '
        Me.rpg_ugostiteljstvo_dokumenti.Text = "Ugostiteljstvo"
        Me.rpg_ugostiteljstvo_dokumenti.Name = "rpg_ugostiteljstvo_dokumenti"
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_primka_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_devizna_primka_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_medjuskl_u_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_medjuskl_i_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_povrat_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_otpis_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_proizv_kalk)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_sastavnica)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_zaduzenje_sankova)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_ponuda_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_vp_racun_ugo)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_otpremnica)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_izdatnica)
        Me.rpg_ugostiteljstvo_dokumenti.ItemLinks.Add(Me.bb_obracun_kala)
        '
        'rpg_trgovina_dokumenti
        '
        Me.rpg_trgovina_dokumenti.Text = "Trgovina"
        Me.rpg_trgovina_dokumenti.Name = "rpg_trgovina_dokumenti"
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_kalkulacija)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_ucitaj_kalk_excel)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_devizna_kalk)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_ucitaj_deviznu_kalk_excel)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_primka_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_medjuskl_u_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_medjuskl_i_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_otpis_tg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_povrat_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_ponuda_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_vp_racun_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_otpremnica_trg)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_zapisnik)
        Me.rpg_trgovina_dokumenti.ItemLinks.Add(Me.bb_uskladjenje)
        '
        'rp_ulazni_racuni
        '
        Me.rp_ulazni_racuni.Text = "Ulazni računi"
        Me.rp_ulazni_racuni.Name = "rp_ulazni_racuni"
        Me.rp_ulazni_racuni.ItemLinks.Add(Me.bb_unos_ulaznih_racuna)
        Me.rp_ulazni_racuni.ItemLinks.Add(Me.bb_provjera_ulaznih_racuna)
        '
        'rp_inventura
        '
        Me.rp_inventura.Text = "Inventura"
        Me.rp_inventura.Name = "rp_inventura"
        Me.rp_inventura.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpg_ugostiteljstvo_inventura, Me.rpg_trgovina_inventura, Me.rpg_inv_lista_bez_pripreme})
        '
        'rpg_ugostiteljstvo_inventura
        '
        Me.rpg_ugostiteljstvo_inventura.Text = "Ugostiteljstvo"
        Me.rpg_ugostiteljstvo_inventura.Name = "rpg_ugostiteljstvo_inventura"
        Me.rpg_ugostiteljstvo_inventura.ItemLinks.Add(Me.bb_inventura_ugo_priprema)
        Me.rpg_ugostiteljstvo_inventura.ItemLinks.Add(Me.bb_inventura_ugo_unos)
        Me.rpg_ugostiteljstvo_inventura.ItemLinks.Add(Me.bb_inventura_ugo_razlike)
        Me.rpg_ugostiteljstvo_inventura.ItemLinks.Add(Me.bb_inventura_ugo_lista)
        '
        'rpg_trgovina_inventura
        '
        Me.rpg_trgovina_inventura.Text = "Trgovina"
        Me.rpg_trgovina_inventura.Name = "rpg_trgovina_inventura"
        Me.rpg_trgovina_inventura.ItemLinks.Add(Me.bb_inventura_trg_priprema)
        Me.rpg_trgovina_inventura.ItemLinks.Add(Me.bb_inventura_trg_unos)
        Me.rpg_trgovina_inventura.ItemLinks.Add(Me.bb_inventura_trg_razlike)
        Me.rpg_trgovina_inventura.ItemLinks.Add(Me.bb_inventura_trg_lista)
        '
        'rpg_inv_lista_bez_pripreme
        '
        Me.rpg_inv_lista_bez_pripreme.Text = "Inventurna lista"
        Me.rpg_inv_lista_bez_pripreme.Name = "rpg_inv_lista_bez_pripreme"
        Me.rpg_inv_lista_bez_pripreme.ItemLinks.Add(Me.bb_inventurna_lista_bez_pripreme)
        Me.rpg_inv_lista_bez_pripreme.ItemLinks.Add(Me.bb_ispravak_inventure)
        '
        'rp_pregledi
        '
        Me.rp_pregledi.Text = "Pregledi"
        Me.rp_pregledi.Name = "rp_pregledi"
        Me.rp_pregledi.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rpg_robno_materijalni, Me.rpg_financijski, Me.rpg_voditelj, Me.RibbonPageGroup7, Me.RibbonPageGroup10, Me.RibbonPageGroup11, Me.RibbonPageGroup12, Me.RibbonPageGroup13, Me.RibbonPageGroup14, Me.RibbonPageGroup16, Me.rpg_BH_knjige})
        '
        'rpg_robno_materijalni
        '
        Me.rpg_robno_materijalni.Text = "Robno materijalni"
        Me.rpg_robno_materijalni.Name = "rpg_robno_materijalni"
        Me.rpg_robno_materijalni.ItemLinks.Add(Me.bs_robni_pregledi)
        Me.rpg_robno_materijalni.ItemLinks.Add(Me.bs_pregled_zaliha)
        Me.rpg_robno_materijalni.ItemLinks.Add(Me.bs_pregled_kalkulacija)
        Me.rpg_robno_materijalni.ItemLinks.Add(Me.bs_dokumenti)
        '
        'rpg_financijski
        '
        Me.rpg_financijski.Text = "Financijski"
        Me.rpg_financijski.Name = "rpg_financijski"
        Me.rpg_financijski.ItemLinks.Add(Me.bs_financijski_pregledi)
        Me.rpg_financijski.ItemLinks.Add(Me.bsi_pregled_prodaje)
        Me.rpg_financijski.ItemLinks.Add(Me.bs_pregled_racuna)
        '
        'rpg_voditelj
        '
        Me.rpg_voditelj.Text = "Voditelj"
        Me.rpg_voditelj.Name = "rpg_voditelj"
        Me.rpg_voditelj.ItemLinks.Add(Me.bs_management)
        Me.rpg_voditelj.ItemLinks.Add(Me.bs_aktualni_podaci)
        Me.rpg_voditelj.ItemLinks.Add(Me.bb_one_click)
        '
        'RibbonPageGroup7
        '
        Me.RibbonPageGroup7.Text = "Artikli i normativi"
        Me.RibbonPageGroup7.Name = "RibbonPageGroup7"
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bb_pregled_artikala_u_sustavu)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bb_ispis_normativa)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bb_pregled_artikala_i_normativa)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bb_pregled_ugo_artikala_bez_normativa)
        Me.RibbonPageGroup7.ItemLinks.Add(Me.bb_cjenik_ispis)
        '
        'RibbonPageGroup10
        '
        Me.RibbonPageGroup10.Text = "Prodaja"
        Me.RibbonPageGroup10.Name = "RibbonPageGroup10"
        Me.RibbonPageGroup10.ItemLinks.Add(Me.bb_prodaja_po_grupama)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.bb_knjiga_prometa_ugostiteljstvo)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.bb_konzumcija_osoblja)
        Me.RibbonPageGroup10.ItemLinks.Add(Me.bb_realizacija_po_identifikatorima)
        '
        'RibbonPageGroup11
        '
        Me.RibbonPageGroup11.Text = "Zalihe"
        Me.RibbonPageGroup11.Name = "RibbonPageGroup11"
        Me.RibbonPageGroup11.ItemLinks.Add(Me.bb_stanje_zaliha_trg)
        Me.RibbonPageGroup11.ItemLinks.Add(Me.bb_pregled_prometa_po_sankovima)
        '
        'RibbonPageGroup12
        '
        Me.RibbonPageGroup12.Text = "Nabava"
        Me.RibbonPageGroup12.Name = "RibbonPageGroup12"
        Me.RibbonPageGroup12.ItemLinks.Add(Me.bb_nabava_po_dobavljacu)
        '
        'RibbonPageGroup13
        '
        Me.RibbonPageGroup13.Text = "Financijski indeksi"
        Me.RibbonPageGroup13.Name = "RibbonPageGroup13"
        Me.RibbonPageGroup13.ItemLinks.Add(Me.bb_financijski_indexi)
        '
        'RibbonPageGroup14
        '
        Me.RibbonPageGroup14.Text = "Evidencije"
        Me.RibbonPageGroup14.Name = "RibbonPageGroup14"
        Me.RibbonPageGroup14.ItemLinks.Add(Me.bb_evidencija_plavog_dizela)
        Me.RibbonPageGroup14.ItemLinks.Add(Me.bb_uvoz_studentske_prehrane)
        '
        'RibbonPageGroup16
        '
        Me.RibbonPageGroup16.Text = "Vanjsko knjiženje"
        Me.RibbonPageGroup16.Name = "RibbonPageGroup16"
        Me.RibbonPageGroup16.ItemLinks.Add(Me.bb_pregled_domumenata_vk)
        '
        'rpg_BH_knjige
        '
        Me.rpg_BH_knjige.Text = "Knjige"
        Me.rpg_BH_knjige.Name = "rpg_BH_knjige"
        Me.rpg_BH_knjige.ItemLinks.Add(Me.bb_BH_knjiga_sanka)
        Me.rpg_BH_knjige.ItemLinks.Add(Me.bb_BH_kalkulacija_hrane)
        '
        'rp_alati
        '
        Me.rp_alati.Text = "Alati"
        Me.rp_alati.Name = "rp_alati"
        Me.rp_alati.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rp_tipke, Me.rp_stolovi, Me.RibbonPageGroup4, Me.RibbonPageGroup5, Me.rp_akcije, Me.RibbonPageGroup6, Me.rp_info_poruke, Me.rp_Orderman, Me.rp_sortiranje, Me.rpg_t_razno, Me.RibbonPageGroup1})
        '
        'rp_tipke
        '
        Me.rp_tipke.Text = "Tipke"
        Me.rp_tipke.Name = "rp_tipke"
        Me.rp_tipke.ItemLinks.Add(Me.bb_brze_tipke)
        Me.rp_tipke.ItemLinks.Add(Me.bb_brze_tipke_auto)
        Me.rp_tipke.ItemLinks.Add(Me.bb_brze_tipke_kopiranje)
        Me.rp_tipke.ItemLinks.Add(Me.bb_brzi_odjeli)
        Me.rp_tipke.ItemLinks.Add(Me.bb_favoriti)
        Me.rp_tipke.ItemLinks.Add(Me.bb_tipke_placanja)
        '
        'rp_stolovi
        '
        Me.rp_stolovi.Text = "Stolovi"
        Me.rp_stolovi.Name = "rp_stolovi"
        Me.rp_stolovi.ItemLinks.Add(Me.bb_otvaranje_stolova)
        Me.rp_stolovi.ItemLinks.Add(Me.bb_nazivi_stolova)
        Me.rp_stolovi.ItemLinks.Add(Me.bb_graficki_plan)
        '
        'RibbonPageGroup4
        '
        Me.RibbonPageGroup4.Text = "Menu designer"
        Me.RibbonPageGroup4.Name = "RibbonPageGroup4"
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bb_menu_design_unos)
        Me.RibbonPageGroup4.ItemLinks.Add(Me.bb_menu_design_priprema)
        '
        'RibbonPageGroup5
        '
        Me.RibbonPageGroup5.Text = "Dnevna ponuda"
        Me.RibbonPageGroup5.Name = "RibbonPageGroup5"
        Me.RibbonPageGroup5.ItemLinks.Add(Me.bb_dnevna_ponuda)
        '
        'rp_akcije
        '
        Me.rp_akcije.Text = "Akcije"
        Me.rp_akcije.Name = "rp_akcije"
        Me.rp_akcije.ItemLinks.Add(Me.bb_happy_hour)
        Me.rp_akcije.ItemLinks.Add(Me.bb_akcije)
        '
        'RibbonPageGroup6
        '
        Me.RibbonPageGroup6.Text = "Rezervacije"
        Me.RibbonPageGroup6.Name = "RibbonPageGroup6"
        Me.RibbonPageGroup6.ItemLinks.Add(Me.bb_rezervacije)
        '
        'rp_info_poruke
        '
        Me.rp_info_poruke.Text = "Info poruke"
        Me.rp_info_poruke.Name = "rp_info_poruke"
        Me.rp_info_poruke.ItemLinks.Add(Me.bb_info_poruke)
        Me.rp_info_poruke.ItemLinks.Add(Me.bb_predef_poruke)
        '
        'rp_Orderman
        '
        Me.rp_Orderman.Text = "Orderman"
        Me.rp_Orderman.Name = "rp_Orderman"
        Me.rp_Orderman.ItemLinks.Add(Me.bb_orderman)
        '
        'rp_sortiranje
        '
        Me.rp_sortiranje.Text = "Sortiranje"
        Me.rp_sortiranje.Name = "rp_sortiranje"
        Me.rp_sortiranje.ItemLinks.Add(Me.bb_sortiranje)
        '
        'rpg_t_razno
        '
        Me.rpg_t_razno.Text = "Šankovi"
        Me.rpg_t_razno.Name = "rpg_t_razno"
        Me.rpg_t_razno.ItemLinks.Add(Me.bb_sankovi_uskladjenje)
        Me.rpg_t_razno.ItemLinks.Add(Me.bb_uskladi_sankove)
        '
        'RibbonPageGroup1
        '
        Me.RibbonPageGroup1.Text = "B2B"
        Me.RibbonPageGroup1.Name = "RibbonPageGroup1"
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bb_B2B)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.bc_bez_B2B)
        Me.RibbonPageGroup1.ItemLinks.Add(Me.BarEditItem1)
        '
        'rp_pomocne_funkcije
        '
        Me.rp_pomocne_funkcije.Text = "Pomoćne funkcije"
        Me.rp_pomocne_funkcije.Name = "rp_pomocne_funkcije"
        Me.rp_pomocne_funkcije.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rp_prijenos_u_druge_sustave, Me.rp_azuriranje, Me.rpg_azuriranja, Me.rp_razno, Me.RibbonPageGroup15, Me.rp_direktna_komunikacija, Me.rp_backup})
        '
        'rp_prijenos_u_druge_sustave
        '
        Me.rp_prijenos_u_druge_sustave.Text = "Prijenos u druge sustave"
        Me.rp_prijenos_u_druge_sustave.Name = "rp_prijenos_u_druge_sustave"
        Me.rp_prijenos_u_druge_sustave.ItemLinks.Add(Me.bb_prijenos_drugi_sustavi)
        Me.rp_prijenos_u_druge_sustave.ItemLinks.Add(Me.bs_vage)
        Me.rp_prijenos_u_druge_sustave.ItemLinks.Add(Me.bb_prijenos_etiketa)
        Me.rp_prijenos_u_druge_sustave.ItemLinks.Add(Me.bb_usporedba_i_sync)
        '
        'rp_azuriranje
        '
        Me.rp_azuriranje.Text = "Ažuriranje"
        Me.rp_azuriranje.Name = "rp_azuriranje"
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_azuriranje_nc)
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_azuriranje_normativa_za_prodanu_robu)
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_kontrola_ispravak_normativa)
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_azuriranje_zapisnika)
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_azuriranje_knjige_popisa)
        Me.rp_azuriranje.ItemLinks.Add(Me.bb_azuriranje_ira)
        '
        'rpg_azuriranja
        '
        Me.rpg_azuriranja.Text = "Ažuriranja"
        Me.rpg_azuriranja.Name = "rpg_azuriranja"
        Me.rpg_azuriranja.ItemLinks.Add(Me.bb_azur_mprnorm)
        Me.rpg_azuriranja.ItemLinks.Add(Me.bb_azur_mprporezi)
        Me.rpg_azuriranja.ItemLinks.Add(Me.bb_update_baze)
        Me.rpg_azuriranja.ItemLinks.Add(Me.bb_genereiranje_MPRMenu_iz_menudesignera)
        Me.rpg_azuriranja.ItemLinks.Add(Me.bb_kontrola_mprnorm_za_menu_artikle)
        '
        'rp_razno
        '
        Me.rp_razno.Text = "Razno"
        Me.rp_razno.Name = "rp_razno"
        Me.rp_razno.ItemLinks.Add(Me.bb_lock_perioda)
        Me.rp_razno.ItemLinks.Add(Me.bb_kreiranje_poc_stanja)
        Me.rp_razno.ItemLinks.Add(Me.bs_ispis_deklaracija)
        Me.rp_razno.ItemLinks.Add(Me.bb_otvaranje_dana)
        Me.rp_razno.ItemLinks.Add(Me.bb_zatvaranje_dana)
        Me.rp_razno.ItemLinks.Add(Me.bb_log)
        Me.rp_razno.ItemLinks.Add(Me.bb_pomocne_funkcije)
        Me.rp_razno.ItemLinks.Add(Me.bb_pos_printeri)
        Me.rp_razno.ItemLinks.Add(Me.bb_udaljene_konekcije)
        Me.rp_razno.ItemLinks.Add(Me.bb_brisi_sve_artikle_koji_nisu_u_aktivnom_cjeniku)
        Me.rp_razno.ItemLinks.Add(Me.bb_retroaktivno_postavi_datume_na_dokumentima)
        Me.rp_razno.ItemLinks.Add(Me.bb_test_fiscalphone)
        Me.rp_razno.ItemLinks.Add(Me.bb_kreiraj_EAN_nasumice)
        Me.rp_razno.ItemLinks.Add(Me.bs_ostalo)
        '
        'RibbonPageGroup15
        '
        Me.RibbonPageGroup15.Text = "Cjenik"
        Me.RibbonPageGroup15.Name = "RibbonPageGroup15"
        Me.RibbonPageGroup15.ItemLinks.Add(Me.bb_vracanje_cjenika_iz_arhive)
        '
        'rp_direktna_komunikacija
        '
        Me.rp_direktna_komunikacija.Text = "Direktna komunikacija"
        Me.rp_direktna_komunikacija.Name = "rp_direktna_komunikacija"
        Me.rp_direktna_komunikacija.ItemLinks.Add(Me.bb_direktna_komunikacija)
        '
        'rp_backup
        '
        Me.rp_backup.Text = "Backup"
        Me.rp_backup.Name = "rp_backup"
        Me.rp_backup.ItemLinks.Add(Me.bb_backup)
        '
        'rp_o_programu
        '
        Me.rp_o_programu.Text = "O programu"
        Me.rp_o_programu.Name = "rp_o_programu"
        Me.rp_o_programu.Groups.AddRange(New DevExpress.XtraBars.Ribbon.RibbonPageGroup() {Me.rp_postavke, Me.rpg_promjena_djelatnika, Me.rpg_poruke, Me.RibbonPageGroup3})
        '
        'rp_postavke
        '
        Me.rp_postavke.Text = "Postavke"
        Me.rp_postavke.Name = "rp_postavke"
        Me.rp_postavke.ItemLinks.Add(Me.bb_postavke)
        Me.rp_postavke.ItemLinks.Add(Me.bb_osnovni_podaci)
        '
        'rpg_promjena_djelatnika
        '
        Me.rpg_promjena_djelatnika.Text = "Djelatnik"
        Me.rpg_promjena_djelatnika.Name = "rpg_promjena_djelatnika"
        Me.rpg_promjena_djelatnika.ItemLinks.Add(Me.bb_promjena_djelatnika)
        '
        'rpg_poruke
        '
        Me.rpg_poruke.Text = "Poruke"
        Me.rpg_poruke.Name = "rpg_poruke"
        Me.rpg_poruke.ItemLinks.Add(Me.btnPoruke)
        Me.rpg_poruke.ItemLinks.Add(Me.btnPodaci1)
        Me.rpg_poruke.ItemLinks.Add(Me.btnPodaciLorraren)
        Me.rpg_poruke.ItemLinks.Add(Me.btnPodaciLorraren1)
        Me.rpg_poruke.ItemLinks.Add(Me.bb_helpdesk)
        Me.rpg_poruke.ItemLinks.Add(Me.bei_helpdesk)
        Me.rpg_poruke.ItemLinks.Add(Me.bei_helpdesk_link)
        Me.rpg_poruke.ItemLinks.Add(Me.lblPostojiNovijaVerzija)
        '
        'RibbonPageGroup3
        '
        Me.RibbonPageGroup3.Text = "Izgled"
        Me.RibbonPageGroup3.Name = "RibbonPageGroup3"
        Me.RibbonPageGroup3.ItemLinks.Add(Me.be_skin)
        '
        'rp_ggg
        '
        Me.rp_ggg.Text = "ggg"
        Me.rp_ggg.Name = "rp_ggg"
        '
        'RibbonStatusBar1
        '
        Me.RibbonStatusBar1.Name = "RibbonStatusBar1"
        Me.RibbonStatusBar1.Ribbon = Me.dev_ribbon
        Me.RibbonStatusBar1.ItemLinks.Add(Me.bsi_user)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.TSLBLz)
        Me.RibbonStatusBar1.ItemLinks.Add(Me.tsConnectionstring)
        '
        'Timers
        '
        Me.Timer1.Interval = 60000
        Me.Timer2.Interval = 60000
        Me.Timer3.Enabled = True
        Me.Timer3.Interval = 3600000
        Me.Timer_b2b.Interval = 300000
        Me.Timer_b2b.SynchronizingObject = Me
        '
        'frmGlavniForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 700)
        Me.Controls.Add(Me.RibbonStatusBar1)
        Me.Controls.Add(Me.dev_ribbon)
        Me.IsMdiContainer = True
        Me.Name = "frmGlavniForm"
        Me.Text = "SmartOffice"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
