' Brings a SQL Server database schema up to date by running a fixed series of idempotent steps
' over one shared connection. UpdateBaze is the entry point. It reads SmartVerzije and decides
' from the executable name and a stored version whether to run the long full list of steps. It
' then always runs a shorter trailing list, the option and procedure steps, and finally stamps
' SmartVerzije.DB with db_version. Every shown step builds its SqlCommand on the shared
' myConnection and mTransaction fields and guards its DDL with INFORMATION_SCHEMA checks, so it
' can run again on a database that already has the change.
Imports System.Reflection
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modUpdateBaze
    ''' <summary>
    ''' Read only by the closing UPDATE in UpdateBaze, which writes this number into SmartVerzije.DB
    ''' after all steps have been attempted.
    ''' </summary>
    Public db_version As Integer = 23

    ''' <summary>
    ''' pokreni_sve forces the full step list, and the version check below can also turn it on. When
    ''' mConnection is given, it is stored into the shared myConnection field, so the switch
    ''' outlives this call.
    ''' </summary>
    Public Sub UpdateBaze(ByVal pokreni_sve As Boolean, Optional ByVal mConnection As SqlConnection = Nothing)
        ' Opened here with False and a title and closed at the end with True and empty strings;
        ' the two calls bracket all the work.
        poruka_radim(False, "AŽURIRAM BAZU", "pričekajte...")

        Dim xSCom As SqlCommand
        Dim xs As String = ""

        ' Only row 0 is read, and only inside the name branches below, so SmartVerzije must hold
        ' at least one row when the executable name matches one of them.
        Dim tmpDT As DataTable = SelectResult("select * from SmartVerzije", Nothing, True)
        ' Only the first eight characters of the executable name, upper-cased, choose which
        ' version column is checked; its major number (before the first dot of "major.minor.build")
        ' is compared. Any other name leaves pokreni_sve as passed.
        If Mid(myEXEname.ToUpper, 1, 8) = "SMARTPOS" Then
            ' Example: SP = "10.4.2" splits to "10", and 10 < 11 turns the full run on, while
            ' "11.0.1" gives 11 and leaves pokreni_sve as passed. Or evaluates both sides, so the
            ' CInt conversion runs even when pokreni_sve is already True, and a non-numeric major
            ' part throws here.
            If CInt(Split(tmpDT.Rows(0)("SP"), ".")(0)) < 11 Or pokreni_sve = True Then pokreni_sve = True
        ElseIf Mid(myEXEname.ToUpper, 1, 8) = "SMARTOFF" Then
            ' Same rule with threshold 8 on the SO column: "7.9.0" gives 7 and runs everything,
            ' while "8.0.0" does not.
            If CInt(Split(tmpDT.Rows(0)("SO"), ".")(0)) < 8 Or pokreni_sve = True Then pokreni_sve = True
        End If

        xs = ""
        xSCom = New SqlCommand(xs, myConnection, mTransaction)
        xSCom.CommandTimeout = 0

        ' Every step below receives myConnection after this point, so an mConnection passed by the
        ' caller is the one all schema changes and the final version stamp go through.
        If Not IsNothing(mConnection) Then myConnection = mConnection

        ' Entered only when pokreni_sve is true, either passed by the caller or set by the version
        ' check above; the steps are called one after another in the written order on the same
        ' connection.
        If pokreni_sve = True Then

            KreiranjePregleda(myConnection)

            Pregledi(myConnection)

            Artikli_Identifikatori(myConnection)

            Artikli_NoviPorez(myConnection)

            Artikli_Napomena(myConnection)

            RacuniIdentifikatori(myConnection)

            UdaljeneKonekcije(myConnection)

            GastroDat(myConnection)

            OtvorenaCijena(myConnection)

            SmartVerzije(myConnection)

            MT_Footer(myConnection)

            UreIrePlacanja_VrstaDokumenta(myConnection)

            DirektnaKomunikacija(myConnection)

            Loyality_Promet(myConnection)

            PlacanjaIndexi(myConnection)

            LoyalityCardBodovi(myConnection)

            PovratPoreza(myConnection)

            IbanSwift(myConnection)

            LoyalityGratis(myConnection)

            PPDA_NE(myConnection)

            OdjavaKonsignacijeProdaja(myConnection)

            DatumOtkljUserOtkljProizvodnja(myConnection)

            ZapisnikRucnoKreiran(myConnection)

            PrikazStolova(myConnection)

            Hotel_TuristSoft(myConnection)

            StoloviNaziv(myConnection)

            AdresarEvidencijskiVanjskiID(myConnection)

            ArtikliTrgovina_proizvodjacitd(myConnection)

            BrisiArtikliNapomena(myConnection)

            Fiskal_1(myConnection)

            BrisiOdlazakUMInus(myConnection)

            Fiskal_2(myConnection)

            Fiskal_3(myConnection)

            BrisiNaselje(myConnection)

            Fiskal_4(myConnection)

            Fiskal_5(myConnection)

            DatumOdjaveProdaje(myConnection)

            InventuraUskl(myConnection)

            SmartCommStatus_1(myConnection)

            SmartCommStatus_2(myConnection)

            ConfigVerzijaBaze(myConnection)

            Polog(myConnection)

            InventuraSkladistaZaliha(myConnection)

            ArtikliPlaviDizelLozUlje(myConnection)

            AdresarEvidencijski_1(myConnection)

            SatiRadaIOdmoraOperatera(myConnection)

            ArtikliPorez2(myConnection)

            RacuniNazivStola(myConnection)

            Podsankovi(myConnection)

            ZaduzenjeSanka(myConnection)

            OtvoreniOpisArtikla(myConnection)

            MT_OstaliTipovi(myConnection)

            InventuraSanka(myConnection)

            ZatvaranjePoslovnogProstora(myConnection)

            VrstePlacanja_SlanjeUPU(myConnection)

            Racuni_USUSPDV(myConnection)

            Racuni_UkIznos(myConnection)

            StanjeSankovaKnjigStanje(myConnection)

            RezervacijeFrizeri(myConnection)

            PrijavaMTOpisRadnoVrijeme(myConnection)

            Hotel_1(myConnection)

            VrstePlacanja_Konto(myConnection)

            NazivMTCjenici(myConnection)

            PrijavaOdjavaDjelatnika(myConnection)

            PrimkePretPorez(myConnection)

            NarudzbeTel(myConnection)

            AdresarDostava(myConnection)

            StoloviNazivAdresarDostava(myConnection)

            Brojcanik(myConnection)

            NarudzbeTel_IDPoziva(myConnection)

            StoloviNazivIDPoziva(myConnection)

            RAWIspis(myConnection)

            AdresarEvidencijski_Kupac(myConnection)

            LoyalityRucniOdabir(myConnection)

            OtvaranjeStolova(myConnection)

            PrimkeG_DatumDospijecaRacuna(myConnection)

            Config_iban_swift(myConnection)

            ConfigR12(myConnection)

            KasaFiscalPhone(myConnection)

            NarucivanjeLorraren(myConnection)

            IPoruke(myConnection)

            MTPopusti(myConnection)

            StolLock(myConnection)

            FunkTipkeGrupe(myConnection)

            FiskalPhoneID(myConnection)

            SmartHotel(myConnection)

            MT_PodaciORegi(myConnection)

            LogoNaDokumentima(myConnection)

            PDVOslobodjenja(myConnection)

            InventuraSankova_1(myConnection)

            PreglediVK(myConnection)

            VanjskaKnjizenja2(myConnection)

            InventuraSankSBrivovik(myConnection)

            InventuraSankSBrivovik2(myConnection)

            RacuniGMPRGlava_Orderman(myConnection)

            KalkulacijaProizvodnaMPC(myConnection)

            Artikli_RadarPCode(myConnection)

            VanjskaKnjizenja3(myConnection)

            AdresarHotel_5(myConnection)

            IDArtiklaStvarniProizvodnja(myConnection)

            DeviznaUGOPrimka(myConnection)

            KalkulacijaS_MPC2(myConnection)

            PeriodicniIzv_KreiranjeIndexa(myConnection)

            LoyalityPrometG_SmartCommStatus(myConnection)

            Novcanik(myConnection)

            UdaljeneKonekcije_Config_IDDB(myConnection)

            MPRPorezi_Index(myConnection)

            MT_CjenikLokalno(myConnection)

            Racuni_OperaterFakturirao(myConnection)

            StopaPDV_PP_Racuni(myConnection)

            ArtikliSlika2ndDisplay(myConnection)

            Config_grad_ispostava_podrucniured(myConnection)

            Gajbe(myConnection)

            Narudzbe_RBNar(myConnection)

            Kupac2_ObavezanOdabirKupcaKodProdajeArtikla(myConnection)

            Adresar2(myConnection)

            PostaviRALTERIX(myConnection)

            PodsankoviArtikli(myConnection)

            ZaduzenjeSanka_Uskladjenje(myConnection)

            UskladjenjeSankova_tbl(myConnection)

            Config_VrstaNC(myConnection)

            Config_StanjeArtikala(myConnection)

            Adresar2_DatumIzmjene(myConnection)

            LOG_gluposti(myConnection)

            Config_HHJaciOdAkcije(myConnection)

            Racuni_IDOperStorno(myConnection)

            Adresar_AdresarEvidencijski_PTT(myConnection)

            KasaOpcije(myConnection)

            RacuniK(myConnection)

            Operateri_VIPStol(myConnection)

            Artikli_MiniBar(myConnection)

            PredefiniranePoruke_OtvStola(myConnection)

            RacuniS_11Gratis(myConnection)

            LoyalityDodatniPopust(myConnection)

            GUIDDB(myConnection)

            PoreziPDV_PP(myConnection)

            PovezanaPoduzeca(myConnection)

            UdaljeneKonekcije_Naziv(myConnection)

            Artikli_Drzave(myConnection)

            PoreziPDV_Drzave(myConnection)

            Sastav_Drzava(myConnection)

            Config_PovezanaPoduzeca(myConnection)

            KalkulacijeS_Drzave(myConnection)

            Isporuke(myConnection)

            KalkulacijeG_Tecaj(myConnection)

            SastavDrzave(myConnection)

            ArtikliTemplate(myConnection)

            ArtikliTemplate_drzave(myConnection)

            PoreziPDV_Mapiranje(myConnection)

            VPRacuniOslobodjenja(myConnection)

            VrstePlacanja_MultiPlusCard(myConnection)

            MenuMinMax(myConnection)

            VPRacuniIsporuke(myConnection)

            Popust(myConnection)

            PovezanaPoduzecaConn2(myConnection)

            MT_Email(myConnection)

            PovezanaPoduzeca2(myConnection)

            CjenikOdjeliSortiranje(myConnection)

            RazloziStornoRacuna(myConnection)

            KreirajIndexMprnorm(myConnection)

            SO_PosPrinter(myConnection)

            RacuniPDV2(myConnection)

            ConfigDevizniRac_Devize(myConnection)

            EORI_Adresar_Config(myConnection)

            MPRFakturaTekst_Kolicina(myConnection)

            Email_Config_MT(myConnection)

            BrisiGlavnaDB_MTDozvole(myConnection)

            Artikli_DobavljaciMAP(myConnection)

            MT_DobavljacMAP(myConnection)

            VanjskiInterface_Templ(myConnection)

            MT_VanjskiInterface(myConnection)

            VI_dok_glava(myConnection)

            VI_dok_stavke(myConnection)

            Admin_VanjskiInterface_Templ(myConnection)

            DBGlavna(myConnection)

            Dozvole_Dok_MT(myConnection)

            UdaljeneKonekcije_MTGlavnaDB(myConnection)

            Config_UplateIsplate(myConnection)

            UplataIsplata(myConnection)

            ZadnjaPromjena(myConnection)

            SyncStatus(myConnection)

            SyncStatus_MT(myConnection)

            mt_dobavljacmap_2(myConnection)

            mprglava_MTFakture(myConnection)

            Narudzbe(myConnection)

            Config_NaleznaPU(myConnection)

            MT_SifraOpcinaGrad(myConnection)

            OtpremnicaN(myConnection)

            VPRNorm(myConnection)

            VPRStavke_OtpremnicaS_DodanSas(myConnection)

            RacuniS_MPRStavke(myConnection)

            Narudzbe_NarudzbeCook(myConnection)

            StoloviNaziv_DEF(myConnection)

            Config_Mjesto_KucniBroj(myConnection)

            InventuraG_AzurirajPripremu(myConnection)

            PlanStolovaSlike_Lock_Ponuda(myConnection)

            PlanStolovaS_Predracun(myConnection)

            Sortiranje_Boja(myConnection)

            RacuniBrStavkeVeza(myConnection)

            MalaPorcija(myConnection)

            MPRGLAVA_MTGFAK(myConnection)

            Racuni_MPR_BIH_TrgArtikl(myConnection)

            Opcija_UdioJMJNaTRGPrimci(myConnection)

            Kalo(myConnection)

            MT_UgovorSPU_PP_XML(myConnection)

            Brivovik_InternaBlagajna(myConnection)

            Prepaid_Uplata_Naplata(myConnection)

            PoreziPDV_Neoporezivo(myConnection)

            VPRGlava_OtpremnicaG(myConnection)

            MinKolicine(myConnection)

            ADCent_Slike(myConnection)

            Artikli_Prepaid(myConnection)

            Artikli_Narudzbe_ZendalioCombo(myConnection)

            VPRGLAVA_IDStornoRacuna(myConnection)

            VPRGLAVA_Auto(myConnection)

            OrdermanTemplates(myConnection)

            SmartPrint_tablica(myConnection)

            SmartPrimke_tablica(myConnection)

            NarudzbeDashef(myConnection)

            Racuni_ADCent(myConnection)

            MSGlava_zadnjiPromet(myConnection)

            UpdateDrzaveJezici(myConnection)

            Loy_card_dodatci(myConnection)

            LoyCardHistory(myConnection)

            LoyKorisnici(myConnection)

            ArtikliBON(myConnection)

            AzurirajLoyKorisnici(myConnection)

            Racuni_SmartSRVStatus(myConnection)

            ArtikliPOVRAT(myConnection)

            Artikli_IspisBonova(myConnection)

            Config_SmartSRV(myConnection)

            AdresarEvidencijski_Aktivno(myConnection)

            LoyPromet_SmartSRVStatus(myConnection)

            LoyPromet_LoyAuthorCode(myConnection)

            Artikli_Azbar(myConnection)

            AzbarSN(myConnection)

            AzbarSZ(myConnection)

            Odjeli_BrzeTipke(myConnection)

            OdjeliBrzeTipke(myConnection)

            VPRNorm_OtpremnicaN_Kolicina(myConnection)

            MT_FiskalizacijaSLO(myConnection)

            Update_MT_FiskalnaOznaka(myConnection)

            boja_teksta_brze_tipke(myConnection)

            broj_osoba(myConnection)

            ArtikliOpasnaTvar(myConnection)

            OperateriBrojDozvole(myConnection)

            THOR_errorlog(myConnection)

            VrstePlacanja_KontaMT(myConnection)

            artikli_dodatno_obavezna_registracija_medija(myConnection)

            vrste_placanja_naknadno_fakturiranje(myConnection)

            FinTroskovi(myConnection)

            artikli_dodatno_fintrosak(myConnection)

            OtpisG_donacija(myConnection)

            Config_Servisi(myConnection)

            POSPrinteri_ZnakovaUreduSlip(myConnection)

            POSPrinteri_FeedSlipHeader_AddExtraRowsOn_n_Page(myConnection)

            VPRGLAVA_IDStornoRacuna(myConnection)

            Racuni_AuthCode(myConnection)

            Dostava_PlanStolovaG(myConnection)

            artikli_dodatno_multiplikator_kolicine(myConnection)

            vrste_placanja_moj_caffe_voucher(myConnection)

            MenuDesignerPriprema(myConnection)

            NormGS(myConnection)

            UpdNormGS(myConnection)

            MenuDesignerPriprema_aktivirano(myConnection)

            app_opcije(myConnection)

            images(myConnection)

            artikli_dodatno_gantner(myConnection)

            gantner_narudzbe(myConnection)

            Cjenik_podbroj(myConnection)

            narudzbe_racuni_gantner_id(myConnection)

            Prepaid_AuthCode(myConnection)

            operateri_oib_ctrl(myConnection)

            narudzbe_podstol(myConnection)

            Lunch_Nadogradnja(myConnection)

            MOL_Neuspjesno_Poslani_Br_RN(myConnection)

            MPRGlava_Nadogradnja_za_MOL(myConnection)

            RacuniG_Nadogradnja_za_MOL(myConnection)

            Narudzbe_mm(myConnection)

            izdatnice(myConnection)

            user_brisanja_narudzbecook(myConnection)

            uplate_utrska(myConnection)

            porezi_pdv_aktivno(myConnection)

            config_msg_helpdesk(myConnection)

            MPR_Kopije(myConnection)

        End If


        ' From here on, steps run on every call whether or not the full list ran. Each must
        ' therefore be safe to repeat on an already updated database, and the shown ones achieve
        ' this with IF NOT EXISTS guards.
        _izdatnice(myConnection)

        user_brisanja_narudzbecook(myConnection)

        _funkTipke_9_14(myConnection)

        _artikli_dodatno_ambalaza(myConnection)

        _ambalaza_inventar(myConnection)

        _podstolovi_naziv(myConnection)

        FiskalniPrinteri(myConnection)

        narudzbe_popusti(myConnection)

        _add_unique_id(myConnection)

        _spajanje_artikala(myConnection)

        _slip_template(myConnection)

        _narudzbe_fld_za_naplatu(myConnection)

        _funkcija_csv2table(myConnection)

        _konzumacija_personala(myConnection)

        _poslano_u_thorfin_blagajnu(myConnection)

        _sifra_vidljiva_samo_operateru(myConnection)

        _nenaplaceni_racuni(myConnection)

        _grupe_konta_thorfin(myConnection)

        _omanfax_u_nvarchar(myConnection)

        _pansionska_prehrana_na_artiklu(myConnection)

        _upozori_na_promjenu_nc(myConnection)

        _MPRGlava_Nadogradnja_za_statistiku(myConnection)

        _broj_osoba_u_racunima(myConnection)

        _iznos_racuna_mprglava_i_racuniG(myConnection)

        _narudzbe_stol_old(myConnection)

        ' Creates the app_config table only if no table of that name exists yet.
        _app_config(myConnection)

        NarudzbeMalaPorcija(myConnection)

        'verzije za opcije
        ' A failure is rolled back and shown, and the steps below still run.
        Try
            ' The message names only the step, not the exception text, and execution continues
            ' with the HOT_ table cleanup.
            OpcijeSOSP(myConnection)
        Catch ex As Exception
            XtraMessageBox.Show("Err: OpcijeSOSP", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Drops every HOT_ base table on each run. It is placed after the option step and before
        ' procedure creation.
        _obrisi_HOT_tablice(myConnection)

        Try
            ' pokreni_sve is passed on, so procedure creation knows whether the full list ran in
            ' this call.
            KreirajSQLProcedure(pokreni_sve)
        Catch ex As Exception
            XtraMessageBox.Show("Err: mod_sql_procedures", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' db_version is concatenated as an integer literal, e.g. "update SmartVerzije set
            ' DB=23". This runs even if wrapped steps above failed, and its own failure is
            ' swallowed, so DB keeps its previous value.
            Dim xSQLCo As New SqlCommand("update SmartVerzije set DB=" & db_version, myConnection, mTransaction)
            xSQLCo.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        poruka_radim(True, "", "")

        ' Lets WinForms process pending window messages so the screen repaints after the closing
        ' call above.
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Creates app_config with three nullable columns and no key. The existence check matches
    ''' TABLE_NAME in any schema, so a table named app_config anywhere in the database suppresses
    ''' creation.
    ''' </summary>
    Private Sub _app_config(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim xSqlCommand As SqlCommand
        Dim xs As String = ""
        ' The command starts with empty text and is reused for each statement. Passing
        ' mTransaction enlists it in whatever transaction that shared field holds.
        xSqlCommand = New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 makes SqlClient wait without limit, so a long-running DDL statement is
        ' not cut off.
        xSqlCommand.CommandTimeout = 0

        Try

            ' vbLf only breaks the SQL text into lines. TEXTIMAGE_ON places the nvarchar(max)
            ' storage on the PRIMARY filegroup alongside the rows.
            xs = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'app_config')" &
                " CREATE TABLE [dbo].[app_config]( " & vbLf &
                "[id_konekcije] [int] NULL, " & vbLf &
                "[naziv_opcije] [nvarchar](max) NULL, " & vbLf &
                "[vrijednost_char] [nvarchar](max) NULL " & vbLf &
                ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "

            ' The inner handler catches a failing CREATE, and the outer one covers anything else
            ' in the method, so no error leaves this step.
            Try
                xSqlCommand.CommandText = xs
                xSqlCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds stol_old (default -1) and vip_time (default 1900-01-01) to both Narudzbe and
    ''' NarudzbeCook. Because the columns are NOT NULL with a DEFAULT, SQL Server fills existing
    ''' rows with those values when the column is added.
    ''' </summary>
    Private Sub _narudzbe_stol_old(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim xSqlCommand As SqlCommand
        Dim xs As String = ""
        xSqlCommand = New SqlCommand("", myConnection, mTransaction)
        xSqlCommand.CommandTimeout = 0

        Try
            ' Each IF guards only its own ALTER. If Narudzbe already has stol_old but not
            ' vip_time, the first ALTER is skipped and the second still runs.
            xs = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'stol_old') " &
                " ALTER TABLE narudzbe ADD stol_old INT NOT NULL DEFAULT -1 " &
                " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'vip_time') " &
                " ALTER TABLE narudzbe ADD vip_time datetime NOT NULL DEFAULT '1900-01-01'"

            ' Each table has its own inner Try, so a failure on Narudzbe does not stop the
            ' NarudzbeCook batch below.
            Try
                xSqlCommand.CommandText = xs
                xSqlCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try


            ' The same pair of guarded ALTERs for NarudzbeCook, with matching types and defaults
            ' so the two tables stay aligned.
            xs = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'stol_old') " &
               " ALTER TABLE NarudzbeCook ADD stol_old INT NOT NULL DEFAULT -1 " &
               " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'vip_time') " &
               " ALTER TABLE NarudzbeCook ADD vip_time datetime NOT NULL DEFAULT '1900-01-01'"

            Try
                xSqlCommand.CommandText = xs
                xSqlCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Drops all base tables whose names begin with HOT_. Each run removes whatever such tables
    ''' exist, and an empty result simply skips the loop.
    ''' </summary>
    Private Sub _obrisi_HOT_tablice(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim xSqlCommand As SqlCommand
        Dim xs As String = ""
        xSqlCommand = New SqlCommand("", myConnection, mTransaction)
        xSqlCommand.CommandTimeout = 0

        Try
            ' BASE TABLE excludes views. In LIKE a bare underscore matches any single character,
            ' so 'HOT_%' would also match "HOTEL"; the brackets make it a literal underscore, so
            ' only names whose fourth character is "_" are returned.
            Dim _DT = SelectResult("SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_TYPE='BASE TABLE' and TABLE_NAME like 'HOT[_]%' order by TABLE_NAME ", Nothing, True)
            ' All drops share one outer handler, so the first DROP that throws ends the loop and
            ' later tables in the ordered list stay in place.
            For i = 0 To _DT.Rows.Count - 1
                ' Doubling "]" escapes it inside a bracket-quoted identifier: a name "HOT_a]b"
                ' becomes "[HOT_a]]b]". No schema prefix is given, so the name resolves through
                ' the connection's default schema.
                xs = "DROP TABLE [" & CStr(_DT.Rows(i)("TABLE_NAME")).Replace("]", "]]") & "]"
                xSqlCommand.CommandText = xs
                xSqlCommand.ExecuteNonQuery()
            Next
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds izn_racuna as numeric(18,2) with default 0 to MPRGlava and RacuniG. That type holds up
    ''' to 16 digits before the decimal point and 2 after, and existing rows get 0.
    ''' </summary>
    Private Sub _iznos_racuna_mprglava_i_racuniG(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim xSqlCommand As SqlCommand
        Dim xs As String = ""
        xSqlCommand = New SqlCommand("", myConnection, mTransaction)
        xSqlCommand.CommandTimeout = 0

        Try
            xs = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'izn_racuna') " &
                " ALTER TABLE MPRGlava ADD izn_racuna numeric(18,2) NOT NULL DEFAULT 0 "
            xSqlCommand.CommandText = xs
            xSqlCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' A separate Try for RacuniG means a failure on MPRGlava does not prevent this second
        ' column from being added.
        Try
            xs = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'izn_racuna') " &
                " ALTER TABLE RacuniG ADD izn_racuna numeric(18,2) NOT NULL DEFAULT 0 "
            xSqlCommand.CommandText = xs
            xSqlCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

End Module
