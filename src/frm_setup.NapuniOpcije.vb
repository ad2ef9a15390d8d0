' Fills the setup form from three sources: lookup tables read through PostavkeSelectResult,
' per-user registry values read with GetSetting, and the single Config row. Most registry values
' sit under one fixed application name and section "OM", while language and the external program
' path are stored under the running assembly's name. Lookup combos are bound before any stored
' value is selected in them, because SelectedValue only works once a data source is set. Country
' is first taken from the registry and then replaced by Config.Drzava when a Config row exists.
' One legacy flag is migrated into two new keys before those keys are read. The routine ends by
' enabling buttons and calling the scale routines.
Partial Public Class frm_setup
    Inherits DevExpress.XtraEditors.XtraForm

    Sub NapuniOpcije()
        'Mjerne Tocke-------------------------------------------------------------------------
        cboMT.DataSource = PostavkeSelectResult("Select MT,NazivMT from MT order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        'DrzavaStavi
        cboDrzava.DataSource = PostavkeSelectResult("Select id,Drzava from Drzave order by ID")
        cboDrzava.DisplayMember = "Drzava"
        cboDrzava.ValueMember = "ID"

        cboJezik.DataSource = PostavkeSelectResult("Select ID, Jezik from Jezici order by Jezik")
        cboJezik.DisplayMember = "Jezik"
        cboJezik.ValueMember = "ID"
        ' Val reads the leading number of the stored text and gives 0 if there is none. For
        ' example, "3" gives 3, "2abc" gives 2 and "x" gives 0. The result is then converted to
        ' Integer to match the ID value member.
        cboJezik.SelectedValue = CInt(Val(GetSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "0")))
        ' Kept under the assembly's own registry name, like the language above, so these two
        ' values are separate from the shared "OM" settings.
        tx_vanjskiEXE.Text = GetSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", "")

        ' The App value works as a two-bit mask over the two checkboxes: 0 leaves both cleared, 1
        ' sets OM only, 2 sets GO only and 3 sets both. Any other stored text matches no branch
        ' and leaves both boxes as they were. Each branch reads the registry again.
        If GetSetting("Bratenex", "OM", "App", "1") = "0" Then
            chkOM.Checked = False
            chkGO.Checked = False
        ElseIf GetSetting("Bratenex", "OM", "App", "1") = "1" Then
            chkOM.Checked = True
            chkGO.Checked = False
        ElseIf GetSetting("Bratenex", "OM", "App", "1") = "2" Then
            chkOM.Checked = False
            chkGO.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "App", "1") = "3" Then
            chkOM.Checked = True
            chkGO.Checked = True
        End If
        ' The default "0" is returned only when the key is missing, so this branch runs only when
        ' DefMT is stored as empty text and the combo has items. In that case nudID.Value is used.
        ' Otherwise the stored text goes through Val, so "12" selects MT 12, and text with no
        ' leading number selects 0.
        If GetSetting("Bratenex", "OM", "DefMT", "0") = "" And cboMT.Items.Count > 0 Then
            cboMT.SelectedValue = nudID.Value
        Else
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        End If
        'AplikacijaStavi
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            rbBackOffice.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
            rbCentrala.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            rbSamostalni.Checked = True
        End If
        '----------------------------------------------------------------------------------
        'DefUlazTrgovacko
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Then
            rbDefTrg.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "1" Then
            rbDefUgo.Checked = True
        End If
        '-----------------------------------------------------------------------------------
        'Staviti Vagu
        cboVaga_Vrsta.Text = GetSetting("Bratenex", "OM", "VagaVrsta", "1")
        cboVaga_Port.Text = GetSetting("Bratenex", "OM", "VagaPort", "COM1")
        cboVaga_Broj.Text = GetSetting("Bratenex", "OM", "VagaBroj", "1")
        '-----------------------------------------------------------------------------------
        'rtmodel
        If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "0" Then
            rbFormulaStara.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTVerzija", "1") = "1" Then
            rbFormulaNova.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
            rbFormulaF734Merge.Checked = True
        End If

        ' The terminal model uses codes 0 to 3, one per radio button. 0 is the default when the
        ' key is missing.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            rbDatalogic.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            rbZebexPDL20.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            rbArgoxPT90.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            rbCypherlab8200.Checked = True
        End If
        ' The three terminal paths fall back to fixed drive roots when the keys are missing.
        txtProgramRT.Text = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
        txtRTUlaz.Text = GetSetting("Bratenex", "OM", "RTUlaz", "D:\")
        txtRTIzlaz.Text = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\")
        '-----------------------------------------------------------------------------------
        'prijenosvage
        chkPrijenosVage.Checked = GetSetting("Bratenex", "OM", "PrijenosVage", "0")

        'registry_kalkulacija_vidljiva
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            chkKalkVidljivaUDok.Checked = True
        Else
            chkKalkVidljivaUDok.Checked = False
        End If

        ''PlaticGrupaPlu
        If GetSetting("Bratenex", "OM", "AutoGenGastroPlu", "0") = "1" Then
            chkAutoGenGastroPlu.Checked = True
        Else
            chkAutoGenGastroPlu.Checked = False
        End If
        'registry_Vanjski Dok
        If GetSetting("Bratenex", "OM", "ObavezanIDartiklaVanjski", "0") = "1" Then
            chkIDArtiklaVanjski.Checked = True
        Else
            chkIDArtiklaVanjski.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ObavezanIDodjelaVanjski", "0") = "1" Then
            chkIDOdjelaVanjski.Checked = True
        Else
            chkIDOdjelaVanjski.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ObavezanIDPartneraVanjski", "0") = "1" Then
            chkIDPartneraVanjski.Checked = True
        Else
            chkIDPartneraVanjski.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ObavezanIDMTVanjski", "0") = "1" Then
            chkIDMTVanjski.Checked = True
        Else
            chkIDMTVanjski.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ObavezanIDPlacanjaVanjski", "0") = "1" Then
            chkIDPlacanjaVanjski.Checked = True
        Else
            chkIDPlacanjaVanjski.Checked = False
        End If
        'hotel
        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
            chkOrderman.Checked = True
        Else
            chkOrderman.Checked = False
        End If
        'htj
        If GetSetting("Bratenex", "OM", "HotelTuristSoft", "0") = "1" Then
            chkHotelTuristSoft.Checked = True
        Else
            chkHotelTuristSoft.Checked = False
        End If
        'Deviznakalk
        If GetSetting("Bratenex", "OM", "DeviznaKalkulacija", "0") = "1" Then
            chkDeviznaKalkulacija.Checked = True
        Else
            chkDeviznaKalkulacija.Checked = False
        End If

        ' Unlike most flags, this one and the automatic document number below default to "1", so
        ' they start checked when the key has never been written.
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            chkFiskalniDan.Checked = True
        Else
            chkFiskalniDan.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "AutoBrojDok", "1") = "1" Then
            chkAutoBrojDok.Checked = True
        Else
            chkAutoBrojDok.Checked = False
        End If

        'PrimkaKalkulacija
        If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
            chkPrimkaKalkulacija.Checked = True
        Else
            chkPrimkaKalkulacija.Checked = False
        End If

        'ArtiklalUDobavljacimaDokumenti
        If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
            chkArtikliDobavDokumenti.Checked = True
        Else
            chkArtikliDobavDokumenti.Checked = False
        End If

        'Logo-Dokumenti
        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            chkLogoDok.Checked = True
        Else
            chkLogoDok.Checked = False
        End If

        'AutoZapisnik
        If GetSetting("Bratenex", "OM", "AutoKreiranjeZapisnika", "1") = "1" Then
            chkAutoKreiranjeZapisnika.Checked = True
        Else
            chkAutoKreiranjeZapisnika.Checked = False
        End If
        'VPCOtpremnica
        If GetSetting("Bratenex", "OM", "DozvoljenUnosVPCOtpremnica", "0") = "1" Then
            chkVPCUOtpremnici.Checked = True
        Else
            chkVPCUOtpremnici.Checked = False
        End If

        'AutoGenTRGMedjuskl
        If GetSetting("Bratenex", "OM", "AutoGeneriranjeMedjuskladisniceTRG", "0") = "1" Then
            chkAutoGenTrgMedjuskl.Checked = True
        Else
            chkAutoGenTrgMedjuskl.Checked = False
        End If

        'PretvorbaPristigliPodaci
        If GetSetting("Bratenex", "OM", "PretvorbaPristigliPodaci", "0") = "1" Then
            chkPretvorbaPristigliPodaci.Checked = True
        Else
            chkPretvorbaPristigliPodaci.Checked = False
        End If

        'ZakljucavanjePoslovanja
        If GetSetting("Bratenex", "OM", "ZakljucavanjePoslovanja", "0") = "1" Then
            chkZakljucavanjePoslovanja.Checked = True
        Else
            chkZakljucavanjePoslovanja.Checked = False
        End If

        'ZalihaInvLista
        If GetSetting("Bratenex", "OM", "ZalihaInvLista", "0") = "1" Then
            chkZalihaInvLista.Checked = True
        Else
            chkZalihaInvLista.Checked = False
        End If

        'ZapisnikOMPCNC
        If GetSetting("Bratenex", "OM", "ZapisnikMPCNC", "0") = "1" Then
            chkZapisnikMPCNC.Checked = True
        Else
            chkZapisnikMPCNC.Checked = False
        End If

        'TrenutnaZalihaDok
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            chkTrenutnaZalihaDok.Checked = True
        Else
            chkTrenutnaZalihaDok.Checked = False
        End If

        'UvijekZapisnik
        If GetSetting("Bratenex", "OM", "UvijekZapisnik", "0") = "1" Then
            chkUvijekZapisnik.Checked = True
        Else
            chkUvijekZapisnik.Checked = False
        End If
        'lorraren
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            chkLorraren.Checked = True
        Else
            chkLorraren.Checked = False
        End If

        'NeStavljajUknjiguPopisa
        If GetSetting("Bratenex", "OM", "NeStavljajUKnjiguPopisa", "0") = "1" Then
            chkNeStavljajUKnjiguPopisa.Checked = True
        Else
            chkNeStavljajUKnjiguPopisa.Checked = False
        End If

        ' The stored country is passed as text. When a Config row exists, it is replaced further
        ' down by Config.Drzava.
        cboDrzava.SelectedValue = GetSetting("Bratenex", "OM", "Drzava", "0")
        'registry_Kopiraj artikle u druge baze
        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
            chkKopirajMaticnePodatkeUDrugeBaze.Checked = True
        Else
            chkKopirajMaticnePodatkeUDrugeBaze.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "Konsignacija", "0") = "1" Then
            'registry_Konsignacija
            chkKonsignacija.Checked = True
        Else
            chkKonsignacija.Checked = False
        End If
        'registry-PretrazivanjePoSifri
        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            chkPretrazivanjePoSifri.Checked = True
        Else
            chkPretrazivanjePoSifri.Checked = False
        End If

        'registry-PretrazivanjePoIdentGrupe
        If GetSetting("Bratenex", "OM", "PretrazivanjePoIdentGrupe", "0") = "1" Then
            chkPretrazivanjePoIdentGrupe.Checked = True
        Else
            chkPretrazivanjePoIdentGrupe.Checked = False
        End If

        'registry_DKOM
        If GetSetting("Bratenex", "OM", "DirektnaKomunikacija", "0") = "1" Then
            chkDirektnaKomunikacija.Checked = True
        Else
            chkDirektnaKomunikacija.Checked = False
        End If

        'MSRPrefix
        txtMSRPrefix.Text = GetSetting("Bratenex", "OM", "MSRPrefix", "")

        'MSRSufix
        txtMSRSufix.Text = GetSetting("Bratenex", "OM", "MSRSufix", "")

        txtMSRPrefix2.Text = GetSetting("Bratenex", "OM", "MSRPrefix2", "")
        txtMSRSufix2.Text = GetSetting("Bratenex", "OM", "MSRSufix2", "")

        txtMSRPrefix3.Text = GetSetting("Bratenex", "OM", "MSRPrefix3", "")
        txtMSRSufix3.Text = GetSetting("Bratenex", "OM", "MSRSufix3", "")

        'registry_ Zbroji Količinu
        If GetSetting("Bratenex", "OM", "ZbrojiKolicinuNaDokumentima", "0") = "1" Then
            chkZbrojiKolicinuNaDokumentima.Checked = True
        Else
            chkZbrojiKolicinuNaDokumentima.Checked = False
        End If

        ' The stored text is converted to a number and used as a list position, not as a value, so
        ' "0" selects the first RFID reader type.
        cboRFIDTip.SelectedIndex = GetSetting("Bratenex", "OM", "RFIDCitac", "0")

        'registry-PitajZaPotvrduCjenika
        If GetSetting("Bratenex", "OM", "PitajZaPotvrduCjenika", "1") = "1" Then
            chkPitajZaPotvrduCjenika.Checked = True
        Else
            chkPitajZaPotvrduCjenika.Checked = False
        End If

        'registry-NazivFirmeNaA4
        If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" Then
            chkIspisiNazivFirmeNaA4.Checked = True
        Else
            chkIspisiNazivFirmeNaA4.Checked = False
        End If

        'registry-ispisNaMemorandum
        If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
            chkIspisMemorandum.Checked = True
        Else
            chkIspisMemorandum.Checked = False
        End If


        ' The memorandum heights are stored as text and converted to the control's numeric value.
        ' A missing key gives 2 for the header and 0 for the footer.
        nudVisinaMemoranduma.Value = GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")
        nudVisinaMemorandumaFooter.Value = GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")

        'registry-LogoDokPlusTekst
        If GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            chkLogoDokPlusTekst.Checked = True
        Else
            chkLogoDokPlusTekst.Checked = False
        End If

        'UnosBrutoCijeneUGOPrimka
        If GetSetting("Bratenex", "OM", "UnosBrutoCijeneUGOPrimka", "0") = "1" Then
            chkUnosBrutoCijeneUGOPrimka.Checked = True
        Else
            chkUnosBrutoCijeneUGOPrimka.Checked = False
        End If

        'FinStanjeNaSklKartici
        If GetSetting("Bratenex", "OM", "FinStanjeNaSklKartici", "0") = "1" Then
            chkFinStanjeNaSklKartici.Checked = True
        Else
            chkFinStanjeNaSklKartici.Checked = False
        End If

        ' Migration step: if the older single key is "1" and neither of the newer UGO/TRG keys is
        ' "1"... more exactly, if both newer keys read as "0" (missing counts as "0"), both are
        ' written as "1". This must run before the two reads below so that the checkboxes show the
        ' migrated values. The older key itself is left as it is.
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "0") = "0" And GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "0") = "0" Then
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "1")
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "1")
            End If

        End If

        'NedozvoljenOdlazakUMinusUGO
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "0") = "1" Then
            chkNedozvoljenOdlazakUMinusUGO.Checked = True
        Else
            chkNedozvoljenOdlazakUMinusUGO.Checked = False
        End If

        'NedozvoljenOdlazakUMinusTRG
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "0") = "1" Then
            chkNedozvoljenOdlazakUMinusTRG.Checked = True
        Else
            chkNedozvoljenOdlazakUMinusTRG.Checked = False
        End If

        ' The identifier-group search is kept on only when the group combo already holds items. It
        ' then selects the stored group, with "0" as the default, and shows the combo. With no
        ' items, the option is unchecked and the combo is hidden, so an empty combo is never
        ' shown.
        If chkPretrazivanjePoIdentGrupe.Checked = True Then
            If cboIdentGrupe.Items.Count > 0 Then
                cboIdentGrupe.SelectedValue = GetSetting("Bratenex", "OM", "IdentGrupe", "0")
                cboIdentGrupe.Visible = True
            Else
                chkPretrazivanjePoIdentGrupe.Checked = False
                cboIdentGrupe.Visible = False
            End If
        Else
            cboIdentGrupe.Visible = False
        End If

        Dim dt As New Data.DataTable
        ' Only row 0 of Config is used. Only EmailAdresa is wrapped in isnull, so it is the one
        ' column that turns NULL into empty text before it is assigned.
        dt = PostavkeSelectResult(" Select NazivKorisnika, Adresa, Tel1, Tel2, Fax, Ziro, MB, SusPDV, PB, Drzava, Iban, Swift, Iban2, Swift2, Iban3, Swift3, R12,VrstaNC,StanjeArtikala,PovezivanjePoduzeca,AzurirajMaticneDrugeDrzave,RAWPOSIspis,POSPrinterID, WINNazivPrintera,DevizniRacDevize,Eori,isnull(EmailAdresa,'') as EmailAdresa,SMTPServerPort,NadleznaPU,Mjesto,KucniBroj, UdioJMJTRGPrimka,SmartLoySRV,SmartCommSRV,EndPComm,CommSRVUser,CommSRVPwd,upozori_na_promjenu_nc from Config ")
        If dt.Rows.Count > 0 Then
            txtNaziv.Text = dt.Rows(0)("NazivKorisnika")
            txtAdresa.Text = dt.Rows(0)("Adresa")
            txtTel1.Text = dt.Rows(0)("Tel1")
            txtTel2.Text = dt.Rows(0)("Tel2")
            txtFax.Text = dt.Rows(0)("Fax")
            txtZiroRn.Text = dt.Rows(0)("Ziro")
            txtMB.Text = dt.Rows(0)("MB")
            txtOIB.Text = dt.Rows(0)("PB")
            ' This replaces the country chosen from the registry earlier, so Config wins whenever
            ' a row exists.
            cboDrzava.SelectedValue = dt.Rows(0)("Drzava")
            ' A VAT status of 0 selects "not registered", and any other value selects
            ' "registered".
            If dt.Rows(0)("SusPDV") = 0 Then
                rbUSusPDVNE.Checked = True
            Else
                rbUSusPDVDA.Checked = True
            End If
            ' The value 1 selects R1, and any other value selects R2.
            If dt.Rows(0)("R12") = 1 Then
                rbPDV_R1.Checked = True
            Else
                rbPDV_R2.Checked = True
            End If
            txtIBAN.Text = dt.Rows(0)("Iban")
            txtSwift.Text = dt.Rows(0)("Swift")
            txtIBAN2.Text = dt.Rows(0)("Iban2")
            txtSwift2.Text = dt.Rows(0)("Swift2")
            txtIBAN3.Text = dt.Rows(0)("Iban3")
            txtSwift3.Text = dt.Rows(0)("Swift3")
            txtEori.Text = dt.Rows(0)("Eori")

            txtEmail.Text = dt.Rows(0)("EmailAdresa")
            nudSMTPServerPort.Value = dt.Rows(0)("SMTPServerPort")


            txtNadleznaPU.Text = dt.Rows(0)("NadleznaPU")
            txtMjesto.Text = dt.Rows(0)("Mjesto")
            txtKucniBroj.Text = dt.Rows(0)("KucniBroj")

            ' A purchase-price type of 1 selects the average method, and any other value selects
            ' the arithmetic method. Stock mode follows the same pattern: 1 gives turnover and any
            ' other value gives all articles.
            If dt.Rows(0)("VrstaNC") = 1 Then
                rbNC_prosjek.Checked = True
            Else
                rbNC_Aritmeticka.Checked = True
            End If
            If dt.Rows(0)("StanjeArtikala") = 1 Then
                rbStanjePromet.Checked = True
            Else
                rbStanjeSviArtikli.Checked = True
            End If

            ' These Config columns are assigned directly to Checked, so their values are converted
            ' to Boolean. Zero gives False and non-zero gives True.
            chkPovezivanjePoduzeca.Checked = dt.Rows(0)("PovezivanjePoduzeca")
            chkAzurirajPodatkeDrugeDrzave.Checked = dt.Rows(0)("AzurirajMaticneDrugeDrzave")
            chkDevRacDevize.Checked = dt.Rows(0)("DevizniRacDevize")
            chkUdioJMJTRGPrimka.Checked = dt.Rows(0)("UdioJMJTRGPrimka")
            chkSmartLoySRV.Checked = dt.Rows(0)("SmartLoySRV")
            chkSmartCommSRV.Checked = dt.Rows(0)("SmartCommSRV")
            txtSRVCommEndp.Text = dt.Rows(0)("EndPComm")
            txtSRVCommUsr.Text = dt.Rows(0)("CommSRVUser")
            txtSRVCommPwd.Text = dt.Rows(0)("CommSRVPwd")
            nud_razlikaNC.Value = dt.Rows(0)("upozori_na_promjenu_nc")


            ' Any exception from the printer list or from these Config columns ends this block
            ' with its message. Controls not yet reached keep their earlier state.
            Try
                ' The mPrinteriLoad flag is kept between calls, so installed printers are added to
                ' cboPrinteri2 only on the first run. A later call does not add them again. The
                ' first printer is selected when any exist.
                If Not mPrinteriLoad Then
                    For Each p In Printing.PrinterSettings.InstalledPrinters
                        cboPrinteri2.Items.Add(p)
                    Next
                    If cboPrinteri2.Items.Count > 0 Then cboPrinteri2.SelectedIndex = 0
                    mPrinteriLoad = True
                End If

                ' The RAW printing column is converted to Boolean and sets the RAW option
                ' directly.
                rbRaw.Checked = dt.Rows(0)("RAWPOSIspis")
                ' A POS printer ID of 0 means the Windows printer name goes into cboPrinteri as
                ' text. Otherwise cboPrinteri is selected by the ID and the Windows name goes into
                ' cboPrinteri2. This is why the installed-printer list has to be filled first.
                If dt.Rows(0)("POSPrinterID") = 0 Then
                    cboPrinteri.Text = dt.Rows(0)("WINNazivPrintera")
                Else
                    cboPrinteri.SelectedValue = dt.Rows(0)("POSPrinterID")
                    cboPrinteri2.Text = dt.Rows(0)("WINNazivPrintera")
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            ' The table reference is cleared once all its values have been copied to the controls.
            dt = Nothing
        End If


        ' These steps run after all settings are loaded. The flag delete button starts disabled,
        ' and cboZnamSifre is set to its second entry.
        btnBrisiFlag.Enabled = False
        cboZnamSifre.SelectedIndex = 1
        ' The scale routines run in this order: the weighed flags first, then the scale list, then
        ' the scale selection.
        NapuniFlagVagano()
        NapuniVage()
        PostaviVage()
        ' Once the scale list is loaded, deleting and saving a scale start disabled, and only
        ' adding a new scale is possible.
        btnBrisiVagu.Enabled = False
        btnSpremiVagu.Enabled = False
        btnNovaVaga.Enabled = True

    End Sub


End Class
