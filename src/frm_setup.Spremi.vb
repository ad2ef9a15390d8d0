' Saves the setup form's options to two places: the per-user settings store, a Config row in a
' local Access database chosen by connection ID, and the Config table on the SQL Server behind
' mConnString. The Access write comes first, then ReadAccess and init_opcija_app reload from the
' saved row, then the SQL Server update runs. The shared ADO objects cnAcc and rs are opened and
' closed within the save, and the outer handler resets them on failure so a later save can reopen
' them. When the form has three tabs, the operator's cost-centre link is stored and the login
' dialog follows. A language change ends the process.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports Chilkat
Imports DevExpress.XtraReports.UI
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frm_setup
    Inherits XtraForm

    ''' <summary>
    ''' Runs the whole save for the Save button. Radio-button groups become small integer codes, and
    ''' checkboxes become 1 or 0 before they are written.
    ''' </summary>
    Private Sub btn_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        Dim app, AppStr, FU, RR, pz, vrsta_nc, TK, TG, TP As Integer

        ' DialogResult is set to OK only when ParseValues returns True, but the save below runs
        ' either way.
        If ParseValues() Then
            Me.DialogResult = DialogResult.OK
        End If

        ' Falls back to the first cost-centre entry so DefMT and the MTOper rows get a value. With
        ' an empty list, SelectedValue stays Nothing.
        If IsNothing(cboMT.SelectedValue) Then
            If cboMT.Items.Count > 0 Then
                cboMT.SelectedIndex = 0
            End If
        End If
        Try
            ' SaveSetting writes under the assembly name, section "Param". The language is stored
            ' as 0 when nothing is selected.
            SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", IIf(cboJezik.SelectedValue Is Nothing, 0, cboJezik.SelectedValue))
            SaveSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", tx_vanjskiEXE.Text)
            FU = 0
            RR = 0
            AppStr = 0
            ' FU and RR are both zero here, so the App column is always written as 0.
            AppStr = FU + RR
            TK = 0
            TG = 0
            TP = 0
            app = 0
            vrsta_nc = 0
            pz = 0

            ' Application mode codes are BackOffice = 1, Centrala = 0 and Samostalni = 2. If no
            ' option is checked, app keeps its initial 0, the same as Centrala.
            If rbBackOffice.Checked = True Then
                app = 1
            ElseIf rbCentrala.Checked = True Then
                app = 0
            ElseIf rbSamostalni.Checked = True Then
                app = 2
            End If

            ' vrsta_nc is 1 for the average option and 2 otherwise. It is written to both the
            ' Access row and the SQL Config table.
            If rbNC_prosjek.Checked = True Then
                vrsta_nc = 1
            Else
                vrsta_nc = 2
            End If

            ' pz is 1 or 2 and goes only to the SQL StanjeArtikala column.
            If rbStanjePromet.Checked = True Then
                pz = 1
            Else
                pz = 2
            End If
            ' The Access file sits in the folder held in the global path variable, and it is
            ' opened through the ACE OLEDB provider.
            cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb" & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")
            ' The static cursor with optimistic locking lets this recordset be edited and then
            ' committed with Update.
            rs.Open("Select * from Config where ID=" & nudIDKonekcije.Value, cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
            ' With no row for this ID, a new one is added, so the save works as insert-or-update
            ' keyed on the connection ID.
            If rs.EOF Then
                rs.AddNew()
            End If
            ' ID is assigned in both cases so a newly added row gets its key.
            rs.Fields("ID").Value = nudIDKonekcije.Value
            rs.Fields("Baza").Value = txtDatabase.Text
            rs.Fields("Naziv").Value = txtNazivKonekcije.Text
            rs.Fields("Password").Value = txtPassword.Text
            rs.Fields("Server").Value = txtServer.Text
            rs.Fields("User").Value = txtUser.Text
            ' KonekcijaAuth is 0 for SQL Server authentication and 1 for the other option.
            rs.Fields("KonekcijaAuth").Value = IIf(rbSQLServerAuth.Checked, 0, 1)
            rs.Fields("App").Value = AppStr
            rs.Fields("DefMT").Value = cboMT.SelectedValue
            rs.Fields("Aplikacija").Value = app
            ' If neither default-application option is checked, DefApp is not assigned and keeps
            ' its stored value, or the column default on a new row.
            If rbDefTrg.Checked = True Then
                rs.Fields("DefApp").Value = 0
            ElseIf rbDefUgo.Checked = True Then
                rs.Fields("DefApp").Value = 1
            End If
            rs.Fields("VagaVrsta").Value = cboVaga_Vrsta.Text
            rs.Fields("VagaPort").Value = cboVaga_Port.Text
            rs.Fields("VagaBroj").Value = cboVaga_Broj.Text
            ' RTVerzija codes are 0, 1 and 2, in the order of the three formula options. It is
            ' left unchanged when none is checked.
            If rbFormulaStara.Checked = True Then
                rs.Fields("RTVerzija").Value = 0
            ElseIf rbFormulaNova.Checked = True Then
                rs.Fields("RTVerzija").Value = 1
            ElseIf rbFormulaF734Merge.Checked = True Then
                rs.Fields("RTVerzija").Value = 2
            End If
            ' RTModel stores a 0–3 code for the selected terminal model. It is left unchanged when
            ' none is checked.
            If rbDatalogic.Checked = True Then
                rs.Fields("RTModel").Value = 0
            ElseIf rbZebexPDL20.Checked = True Then
                rs.Fields("RTModel").Value = 1
            ElseIf rbArgoxPT90.Checked = True Then
                rs.Fields("RTModel").Value = 2
            ElseIf rbCypherlab8200.Checked = True Then
                rs.Fields("RTModel").Value = 3
            End If
            rs.Fields("RTProgram").Value = txtProgramRT.Text
            rs.Fields("RTUlaz").Value = txtRTUlaz.Text
            rs.Fields("RTIzlaz").Value = txtRTIzlaz.Text
            rs.Fields("XMLPath").Value = ""
            rs.Fields("PrijenosVage").Value = IIf(chkPrijenosVage.Checked, 1, 0)
            rs.Fields("KalkVidNaDok").Value = IIf(chkKalkVidljivaUDok.Checked, 1, 0)
            rs.Fields("AutoGenGastroPlu").Value = IIf(chkAutoGenGastroPlu.Checked, 1, 0)
            rs.Fields("ObavezanIDartiklaVanjski").Value = IIf(chkIDArtiklaVanjski.Checked, 1, 0)
            rs.Fields("ObavezanIDodjelaVanjski").Value = IIf(chkIDOdjelaVanjski.Checked, 1, 0)
            rs.Fields("ObavezanIDPartneraVanjski").Value = IIf(chkIDPartneraVanjski.Checked, 1, 0)
            rs.Fields("ObavezanIDMTVanjski").Value = IIf(chkIDMTVanjski.Checked, 1, 0)
            rs.Fields("ObavezanIDPlacanjaVanjski").Value = IIf(chkIDPlacanjaVanjski.Checked, 1, 0)
            rs.Fields("Orderman").Value = IIf(chkOrderman.Checked, 1, 0)
            rs.Fields("HotelTuristSoft").Value = IIf(chkHotelTuristSoft.Checked, 1, 0)
            rs.Fields("DeviznaKalkulacija").Value = IIf(chkDeviznaKalkulacija.Checked, 1, 0)
            rs.Fields("FiskalniDan").Value = IIf(chkFiskalniDan.Checked, 1, 0)
            rs.Fields("AutoBrojDok").Value = IIf(chkAutoBrojDok.Checked, 1, 0)
            rs.Fields("PrimkaKalkulacija").Value = IIf(chkPrimkaKalkulacija.Checked, 1, 0)
            rs.Fields("ArtikliDobavDok").Value = IIf(chkArtikliDobavDokumenti.Checked, 1, 0)
            rs.Fields("LogoNaDok").Value = IIf(chkLogoDok.Checked, 1, 0)
            rs.Fields("VrstaNC").Value = vrsta_nc
            rs.Fields("AutoKreiranjeZapisnika").Value = IIf(chkAutoKreiranjeZapisnika.Checked, 1, 0)
            rs.Fields("DozvoljenUnosVPCOtpremnica").Value = IIf(chkVPCUOtpremnici.Checked, 1, 0)
            rs.Fields("AutoGeneriranjeMedjuskladisniceTRG").Value = IIf(chkAutoGenTrgMedjuskl.Checked, 1, 0)
            rs.Fields("PretvorbaPristigliPodaci").Value = IIf(chkPretvorbaPristigliPodaci.Checked, 1, 0)
            rs.Fields("ZakljucavanjePoslovanja").Value = IIf(chkZakljucavanjePoslovanja.Checked, 1, 0)
            rs.Fields("ZalihaInvLista").Value = IIf(chkZalihaInvLista.Checked, 1, 0)
            rs.Fields("ZapisnikMPCNC").Value = IIf(chkZapisnikMPCNC.Checked, 1, 0)
            rs.Fields("TrenutnaZalihaDok").Value = IIf(chkTrenutnaZalihaDok.Checked, 1, 0)
            rs.Fields("UvijekZapisnik").Value = IIf(chkUvijekZapisnik.Checked, 1, 0)
            rs.Fields("Lorraren").Value = IIf(chkLorraren.Checked, 1, 0)
            rs.Fields("NeStavljajUKnjiguPopisa").Value = IIf(chkNeStavljajUKnjiguPopisa.Checked, 1, 0)
            rs.Fields("Drzava").Value = cboDrzava.SelectedValue
            rs.Fields("KopirajMaticnePodatke").Value = IIf(chkKopirajMaticnePodatkeUDrugeBaze.Checked, 1, 0)
            rs.Fields("Konsignacija").Value = IIf(chkKonsignacija.Checked, 1, 0)
            rs.Fields("PretrazivanjePoSifri").Value = IIf(chkPretrazivanjePoSifri.Checked, 1, 0)
            rs.Fields("PretrazivanjePoIdentGrupe").Value = IIf(chkPretrazivanjePoIdentGrupe.Checked, 1, 0)
            ' A group is stored only while group search is enabled; otherwise IdentGrupe is 0.
            rs.Fields("IdentGrupe").Value = IIf(chkPretrazivanjePoIdentGrupe.Checked, cboIdentGrupe.SelectedValue, 0)
            rs.Fields("DirektnaKomunikacija").Value = IIf(chkDirektnaKomunikacija.Checked, 1, 0)
            rs.Fields("Iban").Value = txtIBAN.Text
            rs.Fields("Swift").Value = txtSwift.Text
            rs.Fields("NedozvoljenOdlazakUminusUGO").Value = IIf(chkNedozvoljenOdlazakUMinusUGO.Checked, 1, 0)
            rs.Fields("NedozvoljenOdlazakUminusTRG").Value = IIf(chkNedozvoljenOdlazakUMinusTRG.Checked, 1, 0)
            ' The combined flag is set if either per-module flag is set. For example, TRG checked
            ' and UGO unchecked gives 1.
            rs.Fields("NedozvoljenOdlazakUminus").Value = IIf(chkNedozvoljenOdlazakUMinusTRG.Checked Or chkNedozvoljenOdlazakUMinusUGO.Checked, 1, 0)
            rs.Fields("MSRPrefix").Value = txtMSRPrefix.Text
            rs.Fields("MSRSufix").Value = txtMSRSufix.Text
            rs.Fields("MSRPrefix2").Value = txtMSRPrefix2.Text
            rs.Fields("MSRSufix2").Value = txtMSRSufix2.Text
            rs.Fields("MSRPrefix3").Value = txtMSRPrefix3.Text
            rs.Fields("MSRSufix3").Value = txtMSRSufix3.Text
            rs.Fields("ZbrojiKolicinuNaDokumentima").Value = IIf(chkZbrojiKolicinuNaDokumentima.Checked, 1, 0)
            ' The position in the list is stored, not a value, so reordering the combo items
            ' changes what saved codes mean. With no selection the index is -1.
            rs.Fields("RFIDCitac").Value = cboRFIDTip.SelectedIndex
            rs.Fields("PitajZaPotvrduCjenika").Value = IIf(chkPitajZaPotvrduCjenika.Checked, 1, 0)
            rs.Fields("IspisiNazivFirmeNaA4").Value = IIf(chkIspisiNazivFirmeNaA4.Checked, 1, 0)
            rs.Fields("IspisNaMemorandum").Value = IIf(chkIspisMemorandum.Checked, 1, 0)
            rs.Fields("VisinaMemoranduma").Value = nudVisinaMemoranduma.Value
            rs.Fields("VisinaMemorandumaFooter").Value = nudVisinaMemorandumaFooter.Value
            rs.Fields("LogoDokPlusTekst").Value = IIf(chkLogoDokPlusTekst.Checked, 1, 0)
            rs.Fields("UnosBrutoCijeneUGOPrimka").Value = IIf(chkUnosBrutoCijeneUGOPrimka.Checked, 1, 0)
            rs.Fields("FinStanjeNaSklKartici").Value = IIf(chkFinStanjeNaSklKartici.Checked, 1, 0)
            ' Update commits the row, then the recordset is closed before its connection.
            rs.Update()
            rs.Close()
            cnAcc.Close()

            ' These two calls run after the commit so they read the values just saved under this
            ' ID.
            ReadAccess(nudIDKonekcije.Value)
            init_opcija_app()
            Dim sqlStr As String = ""
            Dim cnSQL As New SqlConnection(mConnString)

            Dim cmdSQL As New SqlCommand(sqlStr, cnSQL)
            cnSQL.Open()
            Try
                Dim izn, PDV_R1_R2 As Integer
                izn = 0
                PDV_R1_R2 = 0
                ' izn is 0 when the "no" option is checked and 1 otherwise.
                If rbUSusPDVNE.Checked = True Then
                    izn = 0
                Else
                    izn = 1
                End If
                ' PDV_R1_R2 stays 0 when neither R1 nor R2 is checked.
                If rbPDV_R1.Checked = True Then
                    PDV_R1_R2 = 1
                ElseIf rbPDV_R2.Checked = True Then
                    PDV_R1_R2 = 2
                End If
                ' The statement has no WHERE clause, so it sets these columns on every row of
                ' Config. Text values have their single quotes doubled. The Drzava assignment is
                ' left out when nothing is selected, which keeps the stored country. In raw print
                ' mode, POSPrinterID comes from cboPrinteri and the printer name from
                ' cboPrinteri2. Otherwise POSPrinterID is 0 and the name comes from cboPrinteri.
                ' The last assignment has no trailing comma.
                sqlStr = " Update Config SET " &
                         "Adresa='" & Replace(txtAdresa.Text, "'", "''") & "'," &
                         " Tel1='" & Replace(txtTel1.Text, "'", "''") & "'," &
                         " Tel2='" & Replace(txtTel2.Text, "'", "''") & "'," &
                         " Fax='" & Replace(txtFax.Text, "'", "''") & "'," &
                         " Ziro='" & Replace(txtZiroRn.Text, "'", "''") & "'," &
                         " MB='" & Replace(txtMB.Text, "'", "''") & "'," &
                         " SusPDV=" & izn & ", " &
                         " R12=" & PDV_R1_R2 & ", " &
                        IIf(cboDrzava.SelectedValue Is Nothing, "", " Drzava=" & CStr(cboDrzava.SelectedValue) & ",") &
                         " Iban='" & Replace(txtIBAN.Text, "'", "''") & "'," &
                         " Swift='" & Replace(txtSwift.Text, "'", "''") & "'," &
                          " Iban2='" & Replace(txtIBAN2.Text, "'", "''") & "'," &
                         " Swift2='" & Replace(txtSwift2.Text, "'", "''") & "'," &
                          " Iban3='" & Replace(txtIBAN3.Text, "'", "''") & "'," &
                         " Swift3='" & Replace(txtSwift3.Text, "'", "''") & "'," &
                         " VrstaNC=" & vrsta_nc & "," &
                         " StanjeArtikala=" & pz & "," &
                         " PovezivanjePoduzeca=" & IIf(chkPovezivanjePoduzeca.Checked, 1, 0) & "," &
                         " AzurirajMaticneDrugeDrzave=" & IIf(chkAzurirajPodatkeDrugeDrzave.Checked, 1, 0) & "," &
                         " RAWPOSIspis=" & IIf(rbRaw.Checked, 1, 0) & "," &
                         " POSPrinterID=" & IIf(rbRaw.Checked, cboPrinteri.SelectedValue, 0) & "," &
                         " DevizniRacDevize=" & IIf(chkDevRacDevize.Checked, 1, 0) & "," &
                         " WINNazivPrintera='" & Replace(CStr(IIf(rbRaw.Checked, cboPrinteri2.Text, cboPrinteri.Text)), "'", "''") & "'," &
                         " Eori='" & Replace(txtEori.Text, "'", "''") & "'," &
                         " EmailAdresa='" & Replace(txtEmail.Text, "'", "''") & "'," &
                         " NadleznaPU='" & Replace(txtNadleznaPU.Text, "'", "''") & "'," &
                         " SMTPServerPORT=" & nudSMTPServerPort.Value & "," &
                         " Mjesto='" & Replace(txtMjesto.Text, "'", "''") & "'," &
                         " KucniBroj='" & Replace(txtKucniBroj.Text, "'", "''") & "'," &
                         " UdioJMJTRGPrimka=" & IIf(chkUdioJMJTRGPrimka.Checked, 1, 0) & "," &
                         " SmartLoySRV=" & IIf(chkSmartLoySRV.Checked, 1, 0) & "," &
                         " SmartCommSRV=" & IIf(chkSmartCommSRV.Checked, 1, 0) & "," &
                         " EndPComm='" & Replace(txtSRVCommEndp.Text, "'", "''") & "'," &
                         " CommSRVUser='" & Replace(txtSRVCommUsr.Text, "'", "''") & "'," &
                         " CommSRVPwd='" & Replace(txtSRVCommPwd.Text, "'", "''") & "', " &
                         " upozori_na_promjenu_nc=" & nud_razlikaNC.Value
                cmdSQL.CommandText = sqlStr
                cmdSQL.ExecuteNonQuery()
                ' Deleting the pair before inserting it leaves exactly one MTOper row for this
                ' cost centre and operator. Setting PostojeOper then stops a repeated save from
                ' running this again.
                If TabControl1.TabCount = 3 And PostojeOper = False Then
                    sqlStr = " Delete from MTOper where MT=" & cboMT.SelectedValue & " and IDOper=" & nudIDOper.Value
                    cmdSQL.CommandText = sqlStr
                    cmdSQL.ExecuteNonQuery()
                    sqlStr = " Insert into MTOper ( MT, IDOper ) Values ( " & cboMT.SelectedValue & "," & nudIDOper.Value & ")"
                    cmdSQL.CommandText = sqlStr
                    cmdSQL.ExecuteNonQuery()
                    PostojeOper = True
                End If
                cnSQL.Close()
            Catch ex1 As Exception
                cnSQL.Close()
                XtraMessageBox.Show(ml_string(4355, "GREŠKA PRI SPREMANJU PODATAKA KORISNIKA"), ml_string(4356, "SmartOffice OPCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Try
            End Try
            ' With three tabs, the form hides itself and the login dialog is shown modally.
            If TabControl1.TabCount = 3 Then
                Me.Hide()
                frmLogin.ShowDialog()
            End If
            ' The active connection ID is set before InitGlavneForme so the main form initialises
            ' against the saved connection.
            IDAktivneKonekcije = nudIDKonekcije.Value
            frmGlavniForm.InitGlavneForme()
            ' A new language takes effect only after a restart, so End stops the process right
            ' after the message.
            If gJezik <> cboJezik.SelectedValue Then
                XtraMessageBox.Show(ml_string(4357, "POKRENITE APLIKACIJU PONOVNO!"), ml_string(4358, "PROMJENA JEZIKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If
        Catch ex As Exception
            ' Any pending edit is cancelled before closing, so the shared recordset is not left
            ' mid-edit.
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            ' The Access connection is closed only if it is open, since the failure may have
            ' happened before it opened or after it closed.
            If cnAcc.State <> ADODB.ObjectStateEnum.adStateClosed Then cnAcc.Close()
            rs = Nothing
            ' A fresh Recordset replaces the old one so the next save starts with an unused
            ' object.
            rs = New ADODB.Recordset
            ' The exception text is shown as is, under a localised title.
            XtraMessageBox.Show(ex.Message, ml_string(4359, "Greška pri snimanju konekcije"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
