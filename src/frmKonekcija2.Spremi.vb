' Saves one connection profile from this form into two stores: the local Access Config table,
' keyed by nudIDKonekcije, and the Config table of the SQL Server database reached through
' mConnString. The local row is written first, then ReadAccess runs with the same ID, and only
' after that is the SQL Server update issued. The module-level cnAcc connection and rs recordset
' are shared with the rest of the class, so each must be closed, or replaced when an error occurs,
' before the next save can open them again. When a connection is being added, the login dialog and
' the main form's initialisation follow the save.
Imports ADODB
Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The save runs in a fixed order: registry settings, then the Access Config row, then
    ''' ReadAccess, then the SQL Server Config update and operator link, then login or
    ''' re-initialisation, and finally a language check that can end the process.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        Dim VrstaNC As Integer
        Dim stanje_artikala As Integer
        Dim app As Integer
        Dim app1 As Integer
        Dim app2 As Integer
        Dim cmd As System.Data.SqlClient.SqlCommand
        Dim cnSQL As System.Data.SqlClient.SqlConnection
        Dim SUS_PDV As Integer
        Dim R12 As Integer

        Dim chk_otvoreni As Integer
        Dim chk_ugo As Integer
        Dim chk_samostalni As Integer

        ' Only DialogResult depends on ParseValues; the save below runs whatever it returns, and
        ' the modal form closes once the handler ends if OK was set.
        If ParseValues() = True Then
            Me.DialogResult = DialogResult.OK
        End If

        ' Picks the first MT when none is selected, so that DefMT and the MTOper link get a value;
        ' with an empty list SelectedValue stays Nothing.
        If IsNothing(cboMT.SelectedValue) Then
            If cboMT.Items.Count > 0 Then
                cboMT.SelectedIndex = 0
            End If
        End If

        Try

            ' SaveSetting stores per-user values under the assembly name and section "Param"; the
            ' language falls back to 0 when no language is selected.
            Call SaveSetting(My.Application.Info.AssemblyName, "Param", "Jezik", IIf(cboJezik.SelectedValue Is Nothing, 0, cboJezik.SelectedValue))
            Call SaveSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", tx_vanjskiEXE.Text)


            chk_otvoreni = 0
            chk_ugo = 0
            chk_samostalni = 0
            app = 0

            ' App is built from independent bits: 1 for OM or Tekstil, 2 for GO. For example,
            ' Tekstil plus GO gives 1 + 2 = 3, and GO alone gives 2.
            If chkOM.Checked Or chkTekstil.Checked Then
                chk_otvoreni = 1
            End If
            If chkGO.Checked Then chk_ugo = 2

            app = chk_otvoreni + chk_ugo

            SUS_PDV = 0
            R12 = 0
            app1 = 0
            app2 = 0
            VrstaNC = 0
            stanje_artikala = 0


            ' Aplikacija is 1 for BackOffice, 0 for Centrala and 2 for Samostalni; if none of the
            ' three is checked it stays 0, the same as Centrala.
            If rbBackOffice.Checked Then
                app1 = 1
            ElseIf rbCentrala.Checked Then
                app1 = 0
            ElseIf rbSamostalni.Checked Then
                app1 = 2
            End If

            ' VrstaNC and stanje_artikala are never 0 here: the unchecked option always means 2.
            ' Both values are written to Access and to SQL Server.
            If rbNC_prosjek.Checked Then
                VrstaNC = 1
            Else
                VrstaNC = 2
            End If

            If rbStanjePromet.Checked Then
                stanje_artikala = 1
            Else
                stanje_artikala = 2
            End If


            ' Opens the local Access file in the folder held by mSmartOfficeTalvenor through the
            ' ACE OLE DB provider; cnAcc must still be closed from any earlier use, or Open fails.
            cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & mSmartOfficeTalvenor & "\SmartOffice.mdb;Jet OLEDB:Database Password=DB_PASSWORD_PLACEHOLDER;")


            ' Static cursor with optimistic locking: the row is locked only when rs.Update runs,
            ' and the query returns either that ID's single row or nothing.
            rs.Open("Select * from Config where ID=" & nudIDKonekcije.Value, cnAcc, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockOptimistic)

            ' With no row for this ID a new one is appended; otherwise the existing row is edited
            ' in place, so saving twice with the same ID never duplicates it.
            If rs.EOF Then
                rs.AddNew()
            End If
            rs.Fields("ID").Value = nudIDKonekcije.Value
            rs.Fields("Baza").Value = txtDatabase.Text
            rs.Fields("Naziv").Value = txtNazivKonekcije.Text
            rs.Fields("Password").Value = txtPassword.Text
            rs.Fields("Server").Value = txtServer.Text
            rs.Fields("User").Value = txtUser.Text
            ' KonekcijaAuth is 0 for SQL Server authentication and 1 for every other choice.
            rs.Fields("KonekcijaAuth").Value = IIf(rbSQLServerAuth.Checked, 0, 1)
            rs.Fields("App").Value = app
            rs.Fields("DefMT").Value = cboMT.SelectedValue
            rs.Fields("Aplikacija").Value = app1

            ' If none of the radio buttons in this group, or in the RTVerzija and RTModel groups
            ' below, is checked, the field is left alone: it keeps its stored value, or the table
            ' default for a new row.
            If rbDefTrg.Checked Then
                rs.Fields("DefApp").Value = 0
            ElseIf rbDefUgo.Checked Then
                rs.Fields("DefApp").Value = 1
            ElseIf rbDefTekstil.Checked Then
                rs.Fields("DefApp").Value = 2
            End If

            rs.Fields("VagaVrsta").Value = cboVaga_Vrsta.Text
            rs.Fields("VagaPort").Value = cboVaga_Port.Text
            rs.Fields("VagaBroj").Value = cboVaga_Broj.Text

            If rbFormulaStara.Checked Then
                rs.Fields("RTVerzija").Value = 0
            ElseIf rbFormulaNova.Checked Then
                rs.Fields("RTVerzija").Value = 1
            ElseIf rbFormulaF734Merge.Checked Then
                rs.Fields("RTVerzija").Value = 2
            End If

            If rbDatalogic.Checked Then
                rs.Fields("RTModel").Value = 0
            ElseIf rbZebexPDL20.Checked Then
                rs.Fields("RTModel").Value = 1
            ElseIf rbArgoxPT90.Checked Then
                rs.Fields("RTModel").Value = 2
            ElseIf rbCypherlab8200.Checked Then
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
            rs.Fields("VrstaNC").Value = VrstaNC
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
            ' IdentGrupe is stored only while searching by ident group is on; otherwise it is 0.
            rs.Fields("IdentGrupe").Value = IIf(chkPretrazivanjePoIdentGrupe.Checked, cboIdentGrupe.SelectedValue, 0)
            rs.Fields("DirektnaKomunikacija").Value = IIf(chkDirektnaKomunikacija.Checked, 1, 0)
            rs.Fields("Iban").Value = txtIBAN.Text
            rs.Fields("Swift").Value = txtSwift.Text
            rs.Fields("NedozvoljenOdlazakUminusUGO").Value = IIf(chkNedozvoljenOdlazakUMinusUGO.Checked, 1, 0)
            rs.Fields("NedozvoljenOdlazakUminusTRG").Value = IIf(chkNedozvoljenOdlazakUMinusTRG.Checked, 1, 0)
            ' The combined flag is 1 when either the UGO or the TRG restriction is on. For
            ' example, TRG on and UGO off stores 1, 0 and 1 in the three fields.
            rs.Fields("NedozvoljenOdlazakUminus").Value = IIf(chkNedozvoljenOdlazakUMinusTRG.Checked Or chkNedozvoljenOdlazakUMinusUGO.Checked, 1, 0)
            rs.Fields("MSRPrefix").Value = txtMSRPrefix.Text
            rs.Fields("MSRSufix").Value = txtMSRSufix.Text
            rs.Fields("MSRPrefix2").Value = txtMSRPrefix2.Text
            rs.Fields("MSRSufix2").Value = txtMSRSufix2.Text
            rs.Fields("MSRPrefix3").Value = txtMSRPrefix3.Text
            rs.Fields("MSRSufix3").Value = txtMSRSufix3.Text
            rs.Fields("ZbrojiKolicinuNaDokumentima").Value = IIf(chkZbrojiKolicinuNaDokumentima.Checked, 1, 0)
            ' Stores the position in the list rather than a value; with nothing selected this is
            ' -1.
            rs.Fields("RFIDCitac").Value = cboRFIDTip.SelectedIndex
            rs.Fields("PitajZaPotvrduCjenika").Value = IIf(chkPitajZaPotvrduCjenika.Checked, 1, 0)
            rs.Fields("IspisiNazivFirmeNaA4").Value = IIf(chkIspisiNazivFirmeNaA4.Checked, 1, 0)
            rs.Fields("IspisNaMemorandum").Value = IIf(chkIspisMemorandum.Checked, 1, 0)
            rs.Fields("VisinaMemoranduma").Value = nudVisinaMemoranduma.Value
            rs.Fields("VisinaMemorandumaFooter").Value = nudVisinaMemorandumaFooter.Value
            rs.Fields("LogoDokPlusTekst").Value = IIf(chkLogoDokPlusTekst.Checked, 1, 0)
            rs.Fields("UnosBrutoCijeneUGOPrimka").Value = IIf(chkUnosBrutoCijeneUGOPrimka.Checked, 1, 0)
            rs.Fields("FinStanjeNaSklKartici").Value = IIf(chkFinStanjeNaSklKartici.Checked, 1, 0)

            ' Writes the new or edited row; a failure here jumps to the outer Catch, which cancels
            ' the pending edit.
            rs.Update()

            rs.Close()
            cnAcc.Close()

            ' Called only after the row has been written and both Access objects have been closed.
            ReadAccess(CInt(nudIDKonekcije.Value))

            Dim strCmd As String = ""

            cnSQL = New SqlClient.SqlConnection(mConnString)

            ' One command object is reused for every statement on this connection; only
            ' CommandText changes.
            cmd = New SqlClient.SqlCommand(strCmd, cnSQL)
            cnSQL.Open()
            ' The inner Try keeps a SQL Server failure from stopping the rest: the user sees an
            ' error message, but login, main-form initialisation and the language check still run.
            Try

                SUS_PDV = 0
                R12 = 0

                If rbUSusPDVNE.Checked Then
                    SUS_PDV = 0
                Else
                    SUS_PDV = 1
                End If

                ' R12 is 1 or 2 for the two options and stays 0 when neither is checked.
                If rbPDV_R1.Checked Then
                    R12 = 1
                ElseIf rbPDV_R2.Checked Then
                    R12 = 2
                End If

                ' Apostrophes are doubled so that text stays inside its quoted literal, e.g. a'b
                ' becomes a''b. The statement has no WHERE clause, so every row of Config gets
                ' these values. Drzava is left out when no country is selected, so that column
                ' keeps its value. The printer fields follow rbRaw: with raw printing on,
                ' POSPrinterID comes from cboPrinteri and the name from cboPrinteri2; with it off,
                ' POSPrinterID is 0 and the name comes from cboPrinteri.
                strCmd = " Update Config SET Adresa='" & Replace(txtAdresa.Text, "'", "''") & "', Tel1='" & Replace(txtTel1.Text, "'", "''") & "', Tel2='" & Replace(txtTel2.Text, "'", "''") & "', Fax='" & Replace(txtFax.Text, "'", "''") & "', Ziro='" & Replace(txtZiroRn.Text, "'", "''") & "', MB='" & Replace(txtMB.Text, "'", "''") & "'," & _
                    " SusPDV=" & SUS_PDV & ", " & _
                    " R12=" & R12 & ", " & _
                    IIf(cboDrzava.SelectedValue Is Nothing, "", " Drzava=" & CStr(cboDrzava.SelectedValue) & ",") & _
                    " Iban='" & Replace(txtIBAN.Text, "'", "''") & "'," & _
                    " Swift='" & Replace(txtSwift.Text, "'", "''") & "'," & _
                    " Iban2='" & Replace(txtIBAN2.Text, "'", "''") & "'," & _
                    " Swift2='" & Replace(txtSwift2.Text, "'", "''") & "'," & _
                    " Iban3='" & Replace(txtIBAN3.Text, "'", "''") & "'," & _
                    " Swift3='" & Replace(txtSwift3.Text, "'", "''") & "'," & _
                    " VrstaNC=" & VrstaNC & "," & _
                    " StanjeArtikala=" & stanje_artikala & "," & _
                    " PovezivanjePoduzeca=" & IIf(chkPovezivanjePoduzeca.Checked, 1, 0) & "," & _
                    " AzurirajMaticneDrugeDrzave=" & IIf(chkAzurirajPodatkeDrugeDrzave.Checked, 1, 0) & "," & _
                    " RAWPOSIspis=" & IIf(rbRaw.Checked, 1, 0) & "," & _
                    " POSPrinterID=" & IIf(rbRaw.Checked, cboPrinteri.SelectedValue, 0) & "," & _
                    " DevizniRacDevize=" & IIf(chkDevRacDevize.Checked, 1, 0) & "," & _
                    " WINNazivPrintera='" & Replace(CStr(IIf(rbRaw.Checked, cboPrinteri2.Text, cboPrinteri.Text)), "'", "''") & "'," & _
                    " Eori='" & Replace(txtEori.Text, "'", "''") & "'," & _
                    " EmailAdresa='" & Replace(txtEmail.Text, "'", "''") & "'," & _
                    " NadleznaPU='" & Replace(txtNadleznaPU.Text, "'", "''") & "'," & _
                    " SMTPServerPORT=" & nudSMTPServerPort.Value & "," & _
                    " Mjesto='" & Replace(txtMjesto.Text, "'", "''") & "'," & _
                    " KucniBroj='" & Replace(txtKucniBroj.Text, "'", "''") & "'," & _
                    " UdioJMJTRGPrimka=" & IIf(chkUdioJMJTRGPrimka.Checked, 1, 0) & "," & _
                    " SmartLoySRV=" & IIf(chkSmartLoySRV.Checked, 1, 0) & "," & _
                    " SmartCommSRV=" & IIf(chkSmartCommSRV.Checked, 1, 0) & "," & _
                    " EndPComm='" & Replace(txtSRVCommEndp.Text, "'", "''") & "'," & _
                    " CommSRVUser='" & Replace(txtSRVCommUsr.Text, "'", "''") & "'," & _
                    " CommSRVPwd='" & Replace(txtSRVCommPwd.Text, "'", "''") & "' "

                cmd.CommandText = strCmd
                cmd.ExecuteNonQuery()

                ' PostojeOper guards the operator link so that it is written once per form
                ' session. The delete followed by the insert leaves exactly one MTOper row for
                ' this MT and operator, even if one already existed.
                If TabControl1.TabCount = 3 And PostojeOper = False Then

                    strCmd = " Delete from MTOper where MT=" & cboMT.SelectedValue & " and IDOper=" & nudIDOper.Value
                    cmd.CommandText = strCmd
                    cmd.ExecuteNonQuery()

                    strCmd = " Insert into MTOper ( MT, IDOper ) Values ( " & cboMT.SelectedValue & "," & nudIDOper.Value & ")"
                    cmd.CommandText = strCmd
                    cmd.ExecuteNonQuery()

                    ' Set only after both statements succeed, so a failed insert lets the next
                    ' click try again.
                    PostojeOper = True

                End If

                ' The connection is closed on both the success and the error path, so a later save
                ' can open a fresh one.
                cnSQL.Close()

            Catch ex As Exception
                cnSQL.Close()
                CMessageBox.Show(ml_string(4355, "GREŠKA PRI SPREMANJU PODATAKA KORISNIKA"), ml_string(4356, "SmartOffice OPCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try

            If TabControl1.TabCount = 3 Then 'Pozivam formu samo u slučaju dodavanja nove konekcije
                Me.Hide()
                frmLogin.ShowDialog()
            End If

            ' The active connection ID is set only after any login dialog has returned, and before
            ' the main form is re-initialised.
            IDAktivneKonekcije = CInt(nudIDKonekcije.Value)


            frmGlavniForm.InitGlavneForme()



            ' A changed language is not applied live: the user is told to restart, and End stops
            ' the process at once, so no later form code runs.
            If gJezik <> cboJezik.SelectedValue Then
                CMessageBox.Show(ml_string(4357, "POKRENITE APLIKACIJU PONOVNO!"), ml_string(4358, "PROMJENA JEZIKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End
            End If
        Catch ex As Exception

            ' Cancels any pending AddNew or edit before closing, so that no half-filled row
            ' remains. rs is then replaced with a new Recordset, and cnAcc is closed, so that the
            ' next click can open both again.
            If rs.State <> ObjectStateEnum.adStateClosed Then
                If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            If cnAcc.State <> ObjectStateEnum.adStateClosed Then cnAcc.Close()
            rs = Nothing
            rs = New ADODB.Recordset

            ' Shows the exception's own message under a localised caption; nothing further from
            ' the save runs after this point.
            CMessageBox.Show(ex.Message, ml_string(4359, "Greška pri snimanju konekcije"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try


    End Sub

End Class
