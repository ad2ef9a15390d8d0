' Handlers for the main ribbon form's menu commands, most of which attach a child form to this
' window as an MDI child and show it. The period-lock and data-sync commands first query the
' remote-connections table and refuse to open when this database is not the central one; the lock
' command also requires a permission check. The scale-code report builds a Crystal report from
' articles that have scale codes and shows it in the shared report viewer form. The label-transfer
' command works through each active scale for the default location: it rebuilds that scale's three
' data files from templates, runs the DIGIWTCP tool once per file, and reads the tool's result
' file to report success or failure.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data
Imports DevExpress.XtraPrinting
Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Pregled"


    ''' <summary>
    ''' Setting MdiParent before Show makes the report open inside this main window; the handlers
    ''' below follow the same two-step pattern.
    ''' </summary>
    Private Sub bb_pregled_prodaje_po_satima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_prodaje_po_satima.ItemClick
        frmPregledPrometaPoSatima1.MdiParent = Me
        frmPregledPrometaPoSatima1.Show()
    End Sub

    Private Sub bb_graficki_pregled_prodaje_po_satima_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_graficki_pregled_prodaje_po_satima.ItemClick
        frmPregledPoSatimaGraficki.MdiParent = Me
        frmPregledPoSatimaGraficki.Show()
    End Sub

    Private Sub bb_neprodani_artikli_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_neprodani_artikli.ItemClick
        frmPregledNeprodanihArtikala.MdiParent = Me
        frmPregledNeprodanihArtikala.Show()
    End Sub

    Private Sub bb_otvoreni_stolovi_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otvoreni_stolovi.ItemClick
        frmPregledOtvorenihStolova.MdiParent = Me
        frmPregledOtvorenihStolova.Show()
    End Sub

#End Region


#Region "Servis"


#End Region


#Region "Ostale aplikacije"


#End Region


#Region "Ostalo"


#End Region


#Region "Podršci"

    ''' <summary>
    ''' Opens the norm-update form as a child window, like the other plain menu handlers in this
    ''' region.
    ''' </summary>
    Private Sub bb_azuriranje_normativa_za_prodanu_robu_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azuriranje_normativa_za_prodanu_robu.ItemClick
        frmAzuriranjeNormativa.MdiParent = Me
        frmAzuriranjeNormativa.Show()
    End Sub

    Private Sub bb_kontrola_ispravak_normativa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kontrola_ispravak_normativa.ItemClick
        frmKontrolaNormativa.MdiParent = Me
        frmKontrolaNormativa.Show()
    End Sub


#End Region

#Region "Centralizacija"

    Private Sub bb_azuriranje_zapisnika_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azuriranje_zapisnika.ItemClick
        frmIzradaNivelacijaPremaMPC.MdiParent = Me
        frmIzradaNivelacijaPremaMPC.Show()
    End Sub

    Private Sub bb_azuriranje_knjige_popisa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azuriranje_knjige_popisa.ItemClick
        frmRegeneriranjeKP.MdiParent = Me
        frmRegeneriranjeKP.Show()
    End Sub

    Private Sub bb_azuriranje_ira_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azuriranje_ira.ItemClick
        frmAzurirajIRE.MdiParent = Me
        frmAzurirajIRE.Show()
    End Sub

    ''' <summary>
    ''' The period-lock form may open only on the central database and only for a user who passes
    ''' the permission check.
    ''' </summary>
    Private Sub bb_lock_perioda_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_lock_perioda.ItemClick
        Dim veza_tbl As DataTable
        Dim uk_labela As String
        uk_labela = MLString.ml_string(5908, "NISTE SPOJENI NA GLAVNU BAZU PODATAKA") + vbNewLine + _
        MLString.ml_string(5909, "ZAKLJUČAVANJE PERIODA I USPOREDBU PODATAKA MOŽETE RADITI ISKLJUČIVO NA GLAVNOJ BAZI PODATAKA!")
        ' Rows with Centrala=1 whose iddb is not in config mean a central database other than this
        ' one is registered; only the row count matters here.
        veza_tbl = SelectResultThread("select baza,lozinka uk from udaljeneKonekcije where Centrala=1 and iddb not in (select iddb from config)")
        ' Any such row means the user is not on the main database, so the handler warns and leaves
        ' without opening the form; an empty result lets it continue.
        If veza_tbl.Rows.Count > 0 Then
            moj_msgbox(uk_labela, MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        ' The permission check runs after the central-database test, so a user on a non-central
        ' database sees only the database warning; a False result stops the handler silently here.
        If DozvolaOK(267, gUserID, True) = False Then Exit Sub

        frmLock.MdiParent = Me
        frmLock.Show()
    End Sub

    ''' <summary>
    ''' Uses the same central-database guard and warning text as the lock command, but opens the
    ''' sync form with no permission check.
    ''' </summary>
    Private Sub bb_usporedba_i_sync_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_usporedba_i_sync.ItemClick
        Dim vl_tbl As DataTable
        Dim uk_lab As String
        uk_lab = MLString.ml_string(5908, "NISTE SPOJENI NA GLAVNU BAZU PODATAKA") + vbNewLine + _
        MLString.ml_string(5909, "ZAKLJUČAVANJE PERIODA I USPOREDBU PODATAKA MOŽETE RADITI ISKLJUČIVO NA GLAVNOJ BAZI PODATAKA!")
        vl_tbl = SelectResultThread("select baza,lozinka uk from udaljeneKonekcije where Centrala=1 and iddb not in (select iddb from config)")
        If vl_tbl.Rows.Count > 0 Then
            moj_msgbox(uk_lab, MLString.ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        frmSyncDB.MdiParent = Me
        frmSyncDB.Show()

    End Sub

    Private Sub bb_kreiranje_poc_stanja_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kreiranje_poc_stanja.ItemClick
        frmPocetnoStanje.MdiParent = Me
        frmPocetnoStanje.Show()
    End Sub

    Private Sub bb_vracanje_cjenika_iz_arhive_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_vracanje_cjenika_iz_arhive.ItemClick
        frmVracanjeCjenika.MdiParent = Me
        frmVracanjeCjenika.Show()
    End Sub

    Private Sub bb_unos_ulaznih_racuna_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_unos_ulaznih_racuna.ItemClick
        frmUnosUlaznogRacuna.MdiParent = Me
        frmUnosUlaznogRacuna.Show()
    End Sub

    Private Sub bb_provjera_ulaznih_racuna_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_provjera_ulaznih_racuna.ItemClick
        frmProvjeraUlaznihRacuna.MdiParent = Me
        frmProvjeraUlaznihRacuna.Show()
    End Sub


#End Region


#Region "Daljinac"
    Private Sub bb_deklaracije_iz_kalkulacija_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_deklaracije_iz_kalkulacija.ItemClick
        frmDeklaracijeKalk.MdiParent = Me
        frmDeklaracijeKalk.Show()
    End Sub

    Private Sub bb_deklaracije_iz_kalkulacija_s_odabirom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_deklaracije_iz_kalkulacija_s_odabirom.ItemClick
        frmDeklaracijeKalk2.MdiParent = Me
        frmDeklaracijeKalk2.Show()
    End Sub

    Private Sub bb_deklaracije_iz_cjenika_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_deklaracije_iz_cjenika.ItemClick
        frmIspisCjenika.MdiParent = Me
        frmIspisCjenika.Show()
    End Sub

    Private Sub bb_deklaracije_iz_zapisnika_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_deklaracije_iz_zapisnika.ItemClick
        frmDeklaracijeZapisnik.MdiParent = Me
        frmDeklaracijeZapisnik.Show()
    End Sub

    Private Sub bb_prijenos_u_vage_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prijenos_u_vage.ItemClick
        ' Answering No stops the handler; any other answer hands the work to ŠaljiUVage.
        If XtraMessageBox.Show(MLString.ml_string(5910, "ŽELITE LI PRIPREMITI PODATKE ZA PRIJENOS U VAGE ?"), MLString.ml_string(5911, "PRIJENOS PODATAKA U VAGE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ŠaljiUVage()
    End Sub

    Private Sub bb_ispis_sifri_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ispis_sifri.ItemClick
        Dim tbl As DataTable
        poruka_radim(False, "", "")
        ' Only articles with a non-zero scale code and idenavagu=1 are listed, ordered by name;
        ' the aliases set the column names handed to the report, so they must stay in step with
        ' the report's fields.
        tbl = SelectResult("select Naziv as NazivArtikla,SifraNaVagi as ŠifraZAVagu from Artikli inner join Artikli_dodatno on artikli.id=artikli_dodatno.idartikla where artikli_dodatno.SifraNaVagi<>0 and artikli_dodatno.idenavagu=1 order by Naziv", Nothing, True)
        Dim rptSifre As New rptSifreZaVage
        rptSifre.SetDataSource(tbl)
        ' The report is bound to the viewer before its parameters are filled; every parameter
        ' below is set before the viewer form is shown.
        My.Forms.frmCR.CrystalReportViewer1.ReportSource = rptSifre

        rptSifre.SetParameterValue("NaslovDokumenta", MLString.ml_string(6830, "PREGLED ŠIFRI ARTIKALA NA VAGAMA"))
        rptSifre.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
        rptSifre.SetParameterValue("mSifra", MLString.ml_string(1475, "Šifra"))
        rptSifre.SetParameterValue("NazivKorisnika", mNazivKorisnika)
        rptSifre.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
        rptSifre.SetParameterValue("Tel", mTelefon)
        rptSifre.SetParameterValue("Fax", mFax)
        rptSifre.SetParameterValue("Ziro", mZiro)
        rptSifre.SetParameterValue("MB", mOIB)
        rptSifre.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
        rptSifre.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
        rptSifre.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
        rptSifre.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

        ' The footer joins the version's major, minor and build numbers with the machine name, the
        ' user name and the current time as dd.MM.yyyy HH:mm:ss; version 3.2.150 yields "3.2.150,
        ' " followed by machine, user and time.
        rptSifre.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
        ' The viewer is the shared default instance of frmCR, so each print reuses and
        ' re-maximises the same window.
        My.Forms.frmCR.WindowState = FormWindowState.Maximized
        My.Forms.frmCR.Show()

    End Sub

    ''' <summary>
    ''' Pushes label formats, label texts and the shop name to every active scale for the default
    ''' location, one scale and one file type at a time.
    ''' </summary>
    Private Sub bb_prijenos_etiketa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_prijenos_etiketa.ItemClick
        Dim VagaPostavke As DataTable
        Dim Podatak As String
        Dim imp2 As Integer
        Dim ps As Process
        Dim psi As ProcessStartInfo


        ' The location comes from the saved DefMT setting; when no value is stored, the default
        ' "0" gives location 0, and only rows with Aktivno = 1 are used.
        VagaPostavke = SelectResult("Select * from VagaPostavke where MT=" & Val(GetSetting("Bratenex", "OM", "DefMT", "0")) & " and Aktivno = 1", Nothing, True)
        ' With no active scale the handler ends without any message.
        If VagaPostavke.Rows.Count = 0 Then Exit Sub
        For i = 0 To VagaPostavke.Rows.Count - 1
            ' Dir returns an empty string when the file is absent. Existing per-scale files are
            ' deleted first because File.Copy without overwrite throws when the target already
            ' exists.
            If Dir(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F52.DAT") <> "" Then
                System.IO.File.Delete(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F52.DAT")
            End If

            If Dir(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F56.DAT") <> "" Then
                System.IO.File.Delete(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F56.DAT")
            End If

            If Dir(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F61.DAT") <> "" Then
                System.IO.File.Delete(mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F61.DAT")
            End If

            ' Each per-scale file is named SM, then the IPAdresa value, then F52, F56 or F61; a
            ' scale whose IPAdresa is X gets SMXF52.DAT. A missing template leaves that file
            ' absent, but the matching command below still runs.
            If System.IO.File.Exists(mSmartOfficeTalvenor & "\Vage\Formati.DAT") = True Then
                System.IO.File.Copy(mSmartOfficeTalvenor & "\Vage\Formati.DAT", mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F52.DAT")
            End If

            If System.IO.File.Exists(mSmartOfficeTalvenor & "\Vage\Tekstovi.DAT") = True Then
                System.IO.File.Copy(mSmartOfficeTalvenor & "\Vage\Tekstovi.DAT", mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F56.DAT")
            End If
            If System.IO.File.Exists(mSmartOfficeTalvenor & "\Vage\NazivTrgovine.DAT") = True Then
                System.IO.File.Copy(mSmartOfficeTalvenor & "\Vage\NazivTrgovine.DAT", mSmartOfficeTalvenor & "\Vage\SM" & VagaPostavke.Rows(i).Item("IPAdresa") & "F61.DAT")
            End If

            Dim parametar As String = ""
            ' Passes 1, 2 and 3 send WR 52, WR 56 and WR 61, each followed by the scale's
            ' IPAdresa, matching the F52, F56 and F61 files prepared above.
            For imp2 = 1 To 3

                If imp2 = 1 Then
                    parametar = " WR 52 " & VagaPostavke.Rows(i).Item("IPAdresa")
                ElseIf imp2 = 2 Then
                    parametar = " WR 56 " & VagaPostavke.Rows(i).Item("IPAdresa")
                ElseIf imp2 = 3 Then
                    parametar = " WR 61 " & VagaPostavke.Rows(i).Item("IPAdresa")
                End If

                ' The tool runs hidden with the Vage folder as its working directory, where the
                ' per-scale files and the result file live.
                psi = New ProcessStartInfo()
                With psi
                    .FileName = "DIGIWTCP"
                    .Arguments = parametar
                    .UseShellExecute = True
                    .WindowStyle = ProcessWindowStyle.Hidden
                    .WorkingDirectory = mSmartOfficeTalvenor & "\Vage"
                End With
                ps = New Process
                ps.StartInfo = psi
                ps.Start()
                ' Waiting for the tool to exit blocks the UI thread, but it ensures the result
                ' file read next was written by this command and not by the previous one.
                ps.WaitForExit()
                ps.Dispose()


                ' Only the first line of Vage\result is read. If the tool leaves no such file, the
                ' StreamReader constructor throws, and this handler has no Try to catch it.
                Using sr As New StreamReader(mSmartOfficeTalvenor & "\Vage\result")
                    Podatak = sr.ReadLine()

                    ' A line ending in "-5" produces the failure message for the current file
                    ' type, and one ending in "0" produces the success message. Any other ending,
                    ' including an empty file where Right returns an empty string, shows nothing.
                    If Microsoft.VisualBasic.Strings.Right(Podatak, 2) = "-5" Then
                        If imp2 = 1 Then
                            Poruka(MLString.ml_string(5912, "FORMATI ETIKETA") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5915, "STATUS: KOMUNIKACIJA NIJE USPJELA"))
                        ElseIf imp2 = 2 Then
                            Poruka(MLString.ml_string(5916, "TEKSTOVI NA ETIKETI") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5915, "STATUS: KOMUNIKACIJA NIJE USPJELA"))
                        ElseIf imp2 = 3 Then
                            Poruka(MLString.ml_string(5917, "NAZIV TRGOVINE NA ETIKETI") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5915, "STATUS: KOMUNIKACIJA NIJE USPJELA"))
                        End If
                        ' DoEvents lets the form repaint after the message before the next command
                        ' starts.
                        System.Windows.Forms.Application.DoEvents()
                    ElseIf Microsoft.VisualBasic.Strings.Right(Podatak, 1) = "0" Then
                        If imp2 = 1 Then
                            Poruka(MLString.ml_string(5912, "FORMATI ETIKETA") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5918, "STATUS: KOMUNIKACIJA JE USPJELA"))
                        ElseIf imp2 = 2 Then
                            Poruka(MLString.ml_string(5916, "TEKSTOVI NA ETIKETI") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5918, "STATUS: KOMUNIKACIJA JE USPJELA"))
                        ElseIf imp2 = 3 Then
                            Poruka(MLString.ml_string(5917, "NAZIV TRGOVINE NA ETIKETI") + vbNewLine + _
                                   MLString.ml_string(5913, "VAGA: ") & VagaPostavke.Rows(i).Item("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & VagaPostavke.Rows(i).Item("IPAdresa") & vbNewLine & MLString.ml_string(5918, "STATUS: KOMUNIKACIJA JE USPJELA"))
                        End If

                        System.Windows.Forms.Application.DoEvents()
                    End If


                End Using

                ' Each command is followed by a fixed 5-second pause, so one scale takes at least
                ' 15 seconds plus the tool's run time; two active scales take at least 30 seconds.
                ' The UI stays unresponsive during each pause.
                System.Threading.Thread.Sleep(5000)
                ' DoEvents after the pause processes the input and paint events that queued while
                ' the thread slept.
                System.Windows.Forms.Application.DoEvents()

            Next

        Next

    End Sub
#End Region


    ''' <summary>
    ''' The backup form opens as a child window like the other plain menu commands; any checks it
    ''' needs are left to that form.
    ''' </summary>
    Private Sub bb_backup_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_backup.ItemClick
        frmBackupBaze.MdiParent = Me
        frmBackupBaze.Show()
    End Sub

    Private Sub bb_direktna_komunikacija_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_direktna_komunikacija.ItemClick
        frmDirektnaKomunikacija.MdiParent = Me
        frmDirektnaKomunikacija.Show()
    End Sub

    Private Sub bb_pregled_ugo_artikala_bez_normativa_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pregled_ugo_artikala_bez_normativa.ItemClick
        frmArtikliBezNormativa.MdiParent = Me
        frmArtikliBezNormativa.Show()
    End Sub
    ''' <summary>
    ''' Opens the location e-mail address form as a child window; nothing is checked before it is
    ''' shown.
    ''' </summary>
    Private Sub bb_email_adrese_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_email_adrese.ItemClick
        frmMTEmailAdrese.MdiParent = Me
        frmMTEmailAdrese.Show()
    End Sub
End Class
