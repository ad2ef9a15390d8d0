' Fills the options form from two sources. Most options come from the per-user settings store that
' `GetSetting`/`SaveSetting` use. The lookup tables and the single `Config` row come from
' `PostavkeSelectResult`. The lookup combos are bound first, so the stored IDs applied later have
' items to match. Registry values are applied next, then company and printer data from `Config`,
' and finally the scale lists are filled. Several controls are set twice, and the last write wins:
' `cboDrzava` takes the registry value and is then overwritten from `Config` when a row exists.
' One step writes back to the settings store (the minus-stock flags).
Imports System.Drawing.Printing
Imports SmartSRVConector

Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

    Public Sub NapuniOpcije()
        ' `DataSource` is assigned before `DisplayMember`/`ValueMember`, and each combo's
        ' `ValueMember` column must match the column name returned by its query, otherwise binding
        ' fails at run time.
        cboMT.DataSource = PostavkeSelectResult("Select MT,NazivMT from MT order by NazivMT")
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        cboDrzava.DataSource = PostavkeSelectResult("Select id,Drzava from Drzave order by ID")
        cboDrzava.DisplayMember = "Drzava"
        cboDrzava.ValueMember = "ID"

        cboJezik.DataSource = PostavkeSelectResult("Select ID, Jezik from Jezici order by Jezik")
        cboJezik.DisplayMember = "Jezik"
        cboJezik.ValueMember = "ID"
        ' These two values are read under the assembly name, not under the Bratenex key used by the
        ' rest of the method.
        cboJezik.SelectedValue = CInt(Val(GetSetting(My.Application.Info.AssemblyName, "Param", "Jezik", "0")))
        ' A missing key returns the given default, so an empty external-program path shows as an
        ' empty box rather than raising an error.
        tx_vanjskiEXE.Text = GetSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", "")

        ' The `App` value packs two options into one code: 0 means neither, 1 means OM only, 2
        ' means GO only, and 3 means both. Any other stored value leaves both checkboxes as they
        ' were. Each branch calls `GetSetting` again rather than reading the value once.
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


        ' The empty-string branch runs only when the key exists and holds "". A missing key
        ' returns "0", falls to the `Else` branch and selects MT 0. For example, a stored "5"
        ' becomes `CLng(Val("5"))` = 5, and a non-numeric value becomes 0.
        If GetSetting("Bratenex", "OM", "DefMT", "0") = "" And cboMT.Items.Count > 0 Then
            cboMT.SelectedValue = nudID.Value
        Else
            cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        End If


        ' The stored codes map as "1" to back office (the default), "0" to central and "2" to
        ' standalone. An unknown code checks no radio button here.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Then
            rbBackOffice.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Then
            rbCentrala.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            rbSamostalni.Checked = True
        End If


        ' The stored codes map as "0" to trade, "1" to catering and "2" to textile.
        If GetSetting("Bratenex", "OM", "DefApp", "0") = "0" Then
            rbDefTrg.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "1" Then
            rbDefUgo.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "DefApp", "0") = "2" Then
            rbDefTekstil.Checked = True
        End If

        ' These are written as `Text`, so a stored value missing from the combo's list is still
        ' shown as typed, without validation.
        cboVaga_Vrsta.Text = GetSetting("Bratenex", "OM", "VagaVrsta", "1")
        cboVaga_Port.Text = GetSetting("Bratenex", "OM", "VagaPort", "COM1")
        cboVaga_Broj.Text = GetSetting("Bratenex", "OM", "VagaBroj", "1")

        ' The stored codes map as "0" to the old formula, "1" to the new one (the default) and "2"
        ' to the F734 merge variant.
        If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "0" Then
            rbFormulaStara.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTVerzija", "1") = "1" Then
            rbFormulaNova.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTVerzija", "1") = "2" Then
            rbFormulaF734Merge.Checked = True
        End If

        ' The stored codes map as "0" to "3" onto four terminal models. Any other code checks
        ' none.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
            rbDatalogic.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            rbZebexPDL20.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            rbArgoxPT90.Checked = True
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "3" Then
            rbCypherlab8200.Checked = True
        End If

        txtProgramRT.Text = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
        txtRTUlaz.Text = GetSetting("Bratenex", "OM", "RTUlaz", "D:\")
        txtRTIzlaz.Text = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\")
        ' `CBool` on the stored string turns "0" into False and "1" into True. A string that is
        ' neither numeric nor "True"/"False" throws an `InvalidCastException`.
        chkPrijenosVage.Checked = CBool(GetSetting("Bratenex", "OM", "PrijenosVage", "0"))

        ' Most boolean options from here on follow the same pattern: only the exact string "1"
        ' checks the box. Anything else, including "true", unchecks it.
        If GetSetting("Bratenex", "OM", "KalkVidNaDok", "0") = "1" Then
            chkKalkVidljivaUDok.Checked = True
        Else
            chkKalkVidljivaUDok.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "AutoGenGastroPlu", "0") = "1" Then
            chkAutoGenGastroPlu.Checked = True
        Else
            chkAutoGenGastroPlu.Checked = False
        End If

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


        If GetSetting("Bratenex", "OM", "Orderman", "0") = "1" Then
            chkOrderman.Checked = True
        Else
            chkOrderman.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "HotelTuristSoft", "0") = "1" Then
            chkHotelTuristSoft.Checked = True
        Else
            chkHotelTuristSoft.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "DeviznaKalkulacija", "0") = "1" Then
            chkDeviznaKalkulacija.Checked = True
        Else
            chkDeviznaKalkulacija.Checked = False
        End If

        ' Unlike most flags, this one and `AutoBrojDok` default to "1", so they are checked when
        ' the key was never saved.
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

        If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
            chkPrimkaKalkulacija.Checked = True
        Else
            chkPrimkaKalkulacija.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
            chkArtikliDobavDokumenti.Checked = True
        Else
            chkArtikliDobavDokumenti.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            chkLogoDok.Checked = True
        Else
            chkLogoDok.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "AutoKreiranjeZapisnika", "1") = "1" Then
            chkAutoKreiranjeZapisnika.Checked = True
        Else
            chkAutoKreiranjeZapisnika.Checked = False
        End If


        If GetSetting("Bratenex", "OM", "DozvoljenUnosVPCOtpremnica", "0") = "1" Then
            chkVPCUOtpremnici.Checked = True
        Else
            chkVPCUOtpremnici.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "AutoGeneriranjeMedjuskladisniceTRG", "0") = "1" Then
            chkAutoGenTrgMedjuskl.Checked = True
        Else
            chkAutoGenTrgMedjuskl.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "PretvorbaPristigliPodaci", "0") = "1" Then
            chkPretvorbaPristigliPodaci.Checked = True
        Else
            chkPretvorbaPristigliPodaci.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ZakljucavanjePoslovanja", "0") = "1" Then
            chkZakljucavanjePoslovanja.Checked = True
        Else
            chkZakljucavanjePoslovanja.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ZalihaInvLista", "0") = "1" Then
            chkZalihaInvLista.Checked = True
        Else
            chkZalihaInvLista.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "ZapisnikMPCNC", "0") = "1" Then
            chkZapisnikMPCNC.Checked = True
        Else
            chkZapisnikMPCNC.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            chkTrenutnaZalihaDok.Checked = True
        Else
            chkTrenutnaZalihaDok.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "UvijekZapisnik", "0") = "1" Then
            chkUvijekZapisnik.Checked = True
        Else
            chkUvijekZapisnik.Checked = False
        End If
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            chkLorraren.Checked = True
        Else
            chkLorraren.Checked = False
        End If
        If GetSetting("Bratenex", "OM", "NeStavljajUKnjiguPopisa", "0") = "1" Then
            chkNeStavljajUKnjiguPopisa.Checked = True
        Else
            chkNeStavljajUKnjiguPopisa.Checked = False
        End If

        ' The selected country set here is overwritten at the `Config` step whenever that table
        ' returns a row.
        cboDrzava.SelectedValue = GetSetting("Bratenex", "OM", "Drzava", "0")

        If GetSetting("Bratenex", "OM", "KopirajMaticnePodatke", "0") = "1" Then
            chkKopirajMaticnePodatkeUDrugeBaze.Checked = True
        Else
            chkKopirajMaticnePodatkeUDrugeBaze.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "Konsignacija", "0") = "1" Then
            chkKonsignacija.Checked = True
        Else
            chkKonsignacija.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "PretrazivanjePoSifri", "0") = "1" Then
            chkPretrazivanjePoSifri.Checked = True
        Else
            chkPretrazivanjePoSifri.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "PretrazivanjePoIdentGrupe", "0") = "1" Then
            chkPretrazivanjePoIdentGrupe.Checked = True
        Else
            chkPretrazivanjePoIdentGrupe.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "DirektnaKomunikacija", "0") = "1" Then
            chkDirektnaKomunikacija.Checked = True
        Else
            chkDirektnaKomunikacija.Checked = False
        End If

        ' The three prefix/suffix pairs are plain strings with an empty default, so an unset pair
        ' shows as blank fields.
        txtMSRPrefix.Text = GetSetting("Bratenex", "OM", "MSRPrefix", "")
        txtMSRSufix.Text = GetSetting("Bratenex", "OM", "MSRSufix", "")
        txtMSRPrefix2.Text = GetSetting("Bratenex", "OM", "MSRPrefix2", "")
        txtMSRSufix2.Text = GetSetting("Bratenex", "OM", "MSRSufix2", "")
        txtMSRPrefix3.Text = GetSetting("Bratenex", "OM", "MSRPrefix3", "")
        txtMSRSufix3.Text = GetSetting("Bratenex", "OM", "MSRSufix3", "")


        If GetSetting("Bratenex", "OM", "ZbrojiKolicinuNaDokumentima", "0") = "1" Then
            chkZbrojiKolicinuNaDokumentima.Checked = True
        Else
            chkZbrojiKolicinuNaDokumentima.Checked = False
        End If
        ' The stored string is converted implicitly to an integer index. A value outside the list
        ' range throws an `ArgumentOutOfRangeException`.
        cboRFIDTip.SelectedIndex = GetSetting("Bratenex", "OM", "RFIDCitac", "0")

        ' This option and the A4 company-name option default to checked when the key is absent.
        If GetSetting("Bratenex", "OM", "PitajZaPotvrduCjenika", "1") = "1" Then
            chkPitajZaPotvrduCjenika.Checked = True
        Else
            chkPitajZaPotvrduCjenika.Checked = False
        End If
        If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" Then
            chkIspisiNazivFirmeNaA4.Checked = True
        Else
            chkIspisiNazivFirmeNaA4.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
            chkIspisMemorandum.Checked = True
        Else
            chkIspisMemorandum.Checked = False
        End If
        ' The string is converted to `Decimal` for the up-down control. A value outside the
        ' control's Minimum/Maximum throws an `ArgumentOutOfRangeException`.
        nudVisinaMemoranduma.Value = GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")
        nudVisinaMemorandumaFooter.Value = GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")

        If GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            chkLogoDokPlusTekst.Checked = True
        Else
            chkLogoDokPlusTekst.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "UnosBrutoCijeneUGOPrimka", "0") = "1" Then
            chkUnosBrutoCijeneUGOPrimka.Checked = True
        Else
            chkUnosBrutoCijeneUGOPrimka.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "FinStanjeNaSklKartici", "0") = "1" Then
            chkFinStanjeNaSklKartici.Checked = True
        Else
            chkFinStanjeNaSklKartici.Checked = False
        End If

        ' Copies the single legacy minus-stock flag into the two split flags. It runs only while
        ' both split keys read "0", and it writes "1" to both, so the checkboxes below show both
        ' checked. If both split keys are later saved as "0" while the legacy key is still "1",
        ' this step sets them back to "1" on the next load.
        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "0") = "1" Then
            If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "0") = "0" And GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "0") = "0" Then
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "1")
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "1")
            End If
        End If

        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "0") = "1" Then
            chkNedozvoljenOdlazakUMinusUGO.Checked = True
        Else
            chkNedozvoljenOdlazakUMinusUGO.Checked = False
        End If

        If GetSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusTRG", "0") = "1" Then
            chkNedozvoljenOdlazakUMinusTRG.Checked = True
        Else
            chkNedozvoljenOdlazakUMinusTRG.Checked = False
        End If

        ' `cboIdentGrupe` is not filled in this method, so whatever populates it must run before
        ' `NapuniOpcije`. If it is empty, the option is unchecked on the form only; the stored
        ' setting is not changed.
        If chkPretrazivanjePoIdentGrupe.Checked = True Then
            If cboIdentGrupe.Items.Count > 0 Then
                cboIdentGrupe.SelectedValue = CStr(GetSetting("Bratenex", "OM", "IdentGrupe", "0"))
                cboIdentGrupe.Visible = True
            Else
                chkPretrazivanjePoIdentGrupe.Checked = False
                cboIdentGrupe.Visible = False
            End If
        Else
            cboIdentGrupe.Visible = False
        End If

        Dim DtP As New DataTable
        ' Only the first row of `Config` is used. Only `EmailAdresa` is wrapped in `isnull`, so it
        ' is the one column guaranteed not to come back as `DBNull`.
        DtP = PostavkeSelectResult(" Select NazivKorisnika, Adresa, Tel1, Tel2, Fax, Ziro, MB, SusPDV, PB, Drzava, Iban, Swift, Iban2, Swift2, Iban3, Swift3, R12,VrstaNC,StanjeArtikala,PovezivanjePoduzeca,AzurirajMaticneDrugeDrzave,RAWPOSIspis,POSPrinterID, WINNazivPrintera,DevizniRacDevize,Eori,isnull(EmailAdresa,'') as EmailAdresa,SMTPServerPort,NadleznaPU,Mjesto,KucniBroj, UdioJMJTRGPrimka,SmartLoySRV,SmartCommSRV,EndPComm,CommSRVUser,CommSRVPwd from Config ")
        If DtP.Rows.Count > 0 Then
            txtNaziv.Text = DtP.Rows(0)("NazivKorisnika")
            txtAdresa.Text = DtP.Rows(0)("Adresa")
            txtTel1.Text = DtP.Rows(0)("Tel1")
            txtTel2.Text = DtP.Rows(0)("Tel2")
            txtFax.Text = DtP.Rows(0)("Fax")
            txtZiroRn.Text = DtP.Rows(0)("Ziro")
            txtMB.Text = DtP.Rows(0)("MB")
            txtOIB.Text = DtP.Rows(0)("PB")
            ' This overrides the registry country chosen earlier with the value stored in the
            ' database.
            cboDrzava.SelectedValue = DtP.Rows(0)("Drzava")
            ' A VAT flag of 0 selects "not in VAT", and any other value selects "in VAT".
            ' Likewise, `R12` equal to 1 selects R1, and anything else selects R2.
            If DtP.Rows(0)("SusPDV") = 0 Then
                rbUSusPDVNE.Checked = True
            Else
                rbUSusPDVDA.Checked = True
            End If
            If DtP.Rows(0)("R12") = 1 Then
                rbPDV_R1.Checked = True
            Else
                rbPDV_R2.Checked = True
            End If
            txtIBAN.Text = DtP.Rows(0)("Iban")
            txtSwift.Text = DtP.Rows(0)("Swift")
            txtIBAN2.Text = DtP.Rows(0)("Iban2")
            txtSwift2.Text = DtP.Rows(0)("Swift2")
            txtIBAN3.Text = DtP.Rows(0)("Iban3")
            txtSwift3.Text = DtP.Rows(0)("Swift3")
            txtEori.Text = DtP.Rows(0)("Eori")
            txtEmail.Text = DtP.Rows(0)("EmailAdresa")
            ' The database value must lie within the up-down control's range, or assigning `Value`
            ' throws.
            nudSMTPServerPort.Value = DtP.Rows(0)("SMTPServerPort")
            txtNadleznaPU.Text = DtP.Rows(0)("NadleznaPU")
            txtMjesto.Text = DtP.Rows(0)("Mjesto")
            txtKucniBroj.Text = DtP.Rows(0)("KucniBroj")
            ' A `VrstaNC` of 1 selects the average cost method, and any other value selects
            ' arithmetic. A `StanjeArtikala` of 1 selects "items with turnover", and any other
            ' value selects "all items".
            If DtP.Rows(0)("VrstaNC") = 1 Then
                rbNC_prosjek.Checked = True
            Else
                rbNC_Aritmeticka.Checked = True
            End If
            If DtP.Rows(0)("StanjeArtikala") = 1 Then
                rbStanjePromet.Checked = True
            Else
                rbStanjeSviArtikli.Checked = True
            End If
            ' Each of these columns is converted implicitly to `Boolean` for `Checked`, so 0
            ' becomes unchecked and non-zero becomes checked.
            chkPovezivanjePoduzeca.Checked = DtP.Rows(0)("PovezivanjePoduzeca")
            chkAzurirajPodatkeDrugeDrzave.Checked = DtP.Rows(0)("AzurirajMaticneDrugeDrzave")
            chkDevRacDevize.Checked = DtP.Rows(0)("DevizniRacDevize")
            chkUdioJMJTRGPrimka.Checked = DtP.Rows(0)("UdioJMJTRGPrimka")
            chkSmartLoySRV.Checked = DtP.Rows(0)("SmartLoySRV")
            chkSmartCommSRV.Checked = DtP.Rows(0)("SmartCommSRV")
            txtSRVCommEndp.Text = DtP.Rows(0)("EndPComm")
            txtSRVCommUsr.Text = DtP.Rows(0)("CommSRVUser")
            txtSRVCommPwd.Text = DtP.Rows(0)("CommSRVPwd")

            Try

                ' `mPrinteriLoad` is a form-level flag that stops repeated calls from adding the
                ' installed printers to `cboPrinteri2` a second time. It is set only after the
                ' loop finishes, so a failure during enumeration leaves it False and the next call
                ' tries again.
                If Not mPrinteriLoad Then
                    For Each Printer In PrinterSettings.InstalledPrinters
                        cboPrinteri2.Items.Add(Printer)
                    Next
                    If cboPrinteri2.Items.Count > 0 Then
                        cboPrinteri2.SelectedIndex = 0
                    End If
                    mPrinteriLoad = True
                End If

                ' Only `rbRaw` is set from the database value. Its paired option is not assigned
                ' here.
                rbRaw.Checked = DtP.Rows(0)("RAWPOSIspis")

                ' A `POSPrinterID` of 0 means a plain Windows printer, whose name goes straight
                ' into `cboPrinteri`. Otherwise the POS printer is selected by ID, and the Windows
                ' name is placed in `cboPrinteri2`.
                If DtP.Rows(0)("POSPrinterID") = 0 Then
                    cboPrinteri.Text = DtP.Rows(0)("WINNazivPrintera")
                Else
                    cboPrinteri.SelectedValue = DtP.Rows(0)("POSPrinterID")
                    cboPrinteri2.Text = DtP.Rows(0)("WINNazivPrintera")
                End If
            Catch ex As Exception
                ' Errors from printer enumeration or the printer fields are shown in a message
                ' box, and the method continues to the scale setup. Errors earlier in the `Config`
                ' block are outside this `Try` and are passed to the caller.
                CMessageBox.Show(ex.Message, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

            ' Releasing the table reference here has no effect on the controls, which already hold
            ' copies of the values they were given.
            DtP = Nothing
        End If

        btnBrisiFlag.Enabled = False
        ' Index 1 requires `cboZnamSifre` to contain at least two items, or an
        ' `ArgumentOutOfRangeException` is thrown.
        cboZnamSifre.SelectedIndex = 1

        ' The three scale routines are called in this fixed order after all option controls are
        ' set.
        NapuniFlagVagano()
        NapuniVage()
        PostaviVage()
        ' These three lines leave the scale editor in its starting state, with delete and save
        ' disabled and only "new scale" enabled.
        btnBrisiVagu.Enabled = False
        btnSpremiVagu.Enabled = False
        btnNovaVaga.Enabled = True
    End Sub
End Class
