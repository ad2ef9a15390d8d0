' Sets up the main ribbon MDI form and opens child forms from it. InitGlavneForme loads access and
' options, copies the first Config row into the company fields (falling back to defaults through
' CfgVrijednost), then shows or hides ribbon items from registry settings and connection state,
' starts the timers, shows startup warnings and restores the toolbar layout. The layout goes
' through an XML file in the Temp folder named after gUserID: frmGlavniForm_FormClosing writes it
' and InitGlavneForme reads it back. PrikaziPregled finds a review form by type name across all
' loaded assemblies and opens it as an MDI child of this form.
Imports System.Threading
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Reflection
Imports System.Text
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' ReadAccess, init_opcija_app and ProvjeriDan run before the Config table is read, and the
    ''' rest of the setup assumes they have already run.
    ''' </summary>
    Public Sub InitGlavneForme()

        ReadAccess(IDAktivneKonekcije)
        init_opcija_app()
        ProvjeriDan()

        Dim tblConfig As DataTable
        Try
            ' If Config() throws, or a named column is missing and Item throws, the empty Catch
            ' below leaves the remaining fields at their earlier values and setup carries on.
            tblConfig = Config()
            ' Only row 0 is read, so extra config rows are ignored. An empty table takes the Else
            ' branch.
            If tblConfig.Rows.Count > 0 Then

                ' The "" & prefix turns a DBNull column into an empty string. The other fields
                ' take the value used when no config row exists if their column is DBNull.
                mNazivKorisnika = "" & tblConfig.Rows(0).Item("NazivKorisnika")
                mAdresaKorisnika = "" & tblConfig.Rows(0).Item("Adresa")
                ' Example: Tel1 "01 234" and Tel2 DBNull give "01 234" followed by three spaces.
                mTelefon = "" & tblConfig.Rows(0).Item("Tel1") & "   " & "" & tblConfig.Rows(0).Item("Tel2")
                mFax = "" & tblConfig.Rows(0).Item("Fax")
                mZiro = "" & tblConfig.Rows(0).Item("Ziro")
                mMB = "" & tblConfig.Rows(0).Item("MB")
                mOIB = "" & tblConfig.Rows(0).Item("PB")
                mSUSPDV = CfgVrijednost(tblConfig.Rows(0).Item("SusPDV"), 1)
                mR12 = CfgVrijednost(tblConfig.Rows(0).Item("R12"), 1)
                mDrzava = CfgVrijednost(tblConfig.Rows(0).Item("Drzava"), 0)
                mIban = CfgVrijednost(tblConfig.Rows(0).Item("Iban"), "")
                mSwift = CfgVrijednost(tblConfig.Rows(0).Item("Swift"), "")
                mIban2 = CfgVrijednost(tblConfig.Rows(0).Item("Iban2"), "")
                mSwift2 = CfgVrijednost(tblConfig.Rows(0).Item("Swift2"), "")
                mIban3 = CfgVrijednost(tblConfig.Rows(0).Item("Iban3"), "")
                mSwift3 = CfgVrijednost(tblConfig.Rows(0).Item("Swift3"), "")
                mVrstaNC = CfgVrijednost(tblConfig.Rows(0).Item("VrstaNC"), 1)
                mStanjeArtikala = CfgVrijednost(tblConfig.Rows(0).Item("StanjeArtikala"), 1)
                mPovezivanjePoduzeca = CfgVrijednost(tblConfig.Rows(0).Item("PovezivanjePoduzeca"), False)
                mAzurirajMaticneDrugeDrzave = CfgVrijednost(tblConfig.Rows(0).Item("AzurirajMaticneDrugeDrzave"), False)
                mDevizniRac_Devize = CfgVrijednost(tblConfig.Rows(0).Item("DevizniRacDevize"), False)
                mEori = CfgVrijednost(tblConfig.Rows(0).Item("Eori"), "")
                mEmailAdresa = CfgVrijednost(tblConfig.Rows(0).Item("EmailAdresa"), "")
                mSMTPServerPORT = CfgVrijednost(tblConfig.Rows(0).Item("SMTPServerPORT"), 0)

                mMjestoKorisnika = CfgVrijednost(tblConfig.Rows(0).Item("Mjesto"), "")
                mKucniBrojKorisnika = CfgVrijednost(tblConfig.Rows(0).Item("KucniBroj"), "")
                mUdioJMJTRGPrimka = CfgVrijednost(tblConfig.Rows(0).Item("UdioJMJTRGPrimka"), 0)
                mSmartLoySRV = CfgVrijednost(tblConfig.Rows(0).Item("SmartLoySRV"), 0)


                mSmartCommSRV = CfgVrijednost(tblConfig.Rows(0).Item("SmartCommSRV"), 0)
            Else
                ' No config row: these defaults are the same as the ones passed to CfgVrijednost
                ' above, so a missing row and a DBNull column give the same values.
                mNazivKorisnika = ""
                mAdresaKorisnika = ""
                mTelefon = ""
                mFax = ""
                mZiro = ""
                mMB = ""
                mOIB = ""
                mSUSPDV = 1
                mR12 = 1
                mDrzava = 0
                mIban = ""
                mSwift = ""
                mIban2 = ""
                mSwift2 = ""
                mIban3 = ""
                mSwift3 = ""
                mVrstaNC = 1
                mStanjeArtikala = 1
                mPovezivanjePoduzeca = False
                mAzurirajMaticneDrugeDrzave = False
                mDevizniRac_Devize = False
                mEori = ""
                mEmailAdresa = ""
                mSMTPServerPORT = 0

                mMjestoKorisnika = ""
                mKucniBrojKorisnika = ""
                mUdioJMJTRGPrimka = 0
                mSmartLoySRV = 0

                mSmartCommSRV = 0
            End If


        Catch ex As Exception

        End Try
        ' The settings button is enabled only for admins.
        If gAdmin = True Then
            bb_postavke.Enabled = True
        Else
            bb_postavke.Enabled = False
        End If

        ' GetSetting reads the per-user VB settings under Bratenex/OM. A missing value returns
        ' "0", which hides the period-lock button.
        If GetSetting("Bratenex", "OM", "ZakljucavanjePoslovanja", "0") = "1" Then
            bb_lock_perioda.Visibility = BarItemVisibility.Always
        Else
            bb_lock_perioda.Visibility = BarItemVisibility.Never
        End If

        ' Only VagaVrsta "4" hides the scales menu. Any other value, including a missing one,
        ' shows it.
        If GetSetting("Bratenex", "OM", "VagaVrsta", "0") = "4" Then
            bs_vage.Visibility = BarItemVisibility.Never
        Else
            bs_vage.Visibility = BarItemVisibility.Always
        End If

        ' The direct-communication page is shown only when this database is the main one and also
        ' has remote connections.
        If OvaBaza.IsGlavna = True And OvaBaza.ImaUdaljeneKonekcije = True Then
            rp_direktna_komunikacija.Visible = True
        Else
            rp_direktna_komunikacija.Visible = False
        End If
        ' Drzava "0" shows bb_pp_grupe. "1" makes rpg_BH_knjige visible and does not touch
        ' bb_pp_grupe. Any other value hides bb_pp_grupe.
        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            bb_pp_grupe.Visibility = BarItemVisibility.Always
        ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
            rpg_BH_knjige.Visible = True
        Else
            bb_pp_grupe.Visibility = BarItemVisibility.Never

        End If


        ' Aplikacija is "1" when missing, so the evidence address book shows by default.
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            bb_adresar_evidencijski.Visibility = BarItemVisibility.Always
        Else
            bb_adresar_evidencijski.Visibility = BarItemVisibility.Never
        End If
        ' Quick entry is visible only when Aplikacija is "2" and Drzava is not "1".
        If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                bb_brzi_unos.Visibility = BarItemVisibility.Never
            Else
                bb_brzi_unos.Visibility = BarItemVisibility.Always
            End If
        Else
            bb_brzi_unos.Visibility = BarItemVisibility.Never
        End If

        Timer1.Enabled = True
        Timer2.Enabled = False
        ' BezB2B "0", the default, runs check_b2b with mOIBKorisnika. The Enabled values set in
        ' both branches are overwritten on the line after End If, so Timer_b2b ends up running
        ' only when b2b_aktivan is True.
        If GetSetting(My.Application.Info.AssemblyName, "Param", "BezB2B", "0") = "0" Then
            b2b_aktivan = check_b2b(mOIBKorisnika)
            Timer_b2b.Enabled = True
        Else
            b2b_aktivan = False
            Timer_b2b.Enabled = False
        End If
        Timer_b2b.Enabled = b2b_aktivan
        mVIIMPORT = DohvatiVIImport()
        mVIEXPORT = DohvatiVIExport()
        ' Registry.GetValue returns Nothing if the key is absent and "" if only the SOVer value is
        ' absent.
        lblPostojiNovijaVerzija.Caption = Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Vdo", "SOVer", "")
        Try
            ' Reading My.Forms.frmPristigliPodaci uses the default instance. A visible one is
            ' closed before PristigliPodaci runs further down.
            If My.Forms.frmPristigliPodaci.Visible = True Then
                My.Forms.frmPristigliPodaci.Close()
            End If

        Catch ex As Exception

        End Try

        Try
            ' On the main database, one message at most is shown: the loop exits at the first
            ' remote connection whose Server2 is empty. Any query error is swallowed.
            If OvaBaza.IsGlavna = True Then
                Dim dt As DataTable
                dt = Nothing
                dt = SelectResult("Select * from UdaljeneKonekcije", Nothing, True)
                If dt.Rows.Count > 0 Then
                    For i = 0 To dt.Rows.Count - 1
                        If Len(dt.Rows(i).Item("Server2")) = 0 Then
                            XtraMessageBox.Show(ml_string(5795, "UNESITE NAZIV SERVERA ZA 2. KONEKCIJU !"), ml_string(3117, "UDALJENE KONEKCIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit For
                        End If
                    Next
                End If

            End If

        Catch ex As Exception

        End Try
        PristigliPodaci()
        ' The VanjskiEXE path is launched only when the file exists at that path.
        If GetSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", "") <> "" Then
            If IO.File.Exists(GetSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", "")) = True Then
                Process.Start(GetSetting(My.Application.Info.AssemblyName, "Param", "VanjskiEXE", ""))
            End If
        End If

        If GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
            Dim dt As DataTable
            ' Flags mt rows whose ptt is 0 or does not have exactly five characters after
            ' trimming. Example: 1000 gives "1000", length 4, so it is flagged; 10000 passes.
            dt = SelectResult("SELECT * FROM mt WHERE ptt=0 OR LEN(LTRIM(CAST(ptt AS NVARCHAR(5))))<>5", Nothing, True)

            ' While ObavijestPP is empty, a message is always shown: the full warning if rows were
            ' found, otherwise a reminder. After that, a warning appears only when bad rows exist.
            If GetSetting(My.Application.Info.AssemblyName, "Param", "ObavijestPP", "") = "" Then
                If dt.Rows.Count > 0 Then
                    XtraMessageBox.Show(ml_string(5893, "U PODACIMA ZA MT IMATE UPISANE NEISPRAVNE POŠTANSKE BROJEVE !") & vbNewLine &
                                    ml_string(5894, "OBAVEZNO UNESITE ISPRAVNE PODATKE RADI PROMJENE STOPE POREZA NA POTROŠNJU ZA GRAD ZAGREB !!"),
                                    ml_string(5895, "POŠTANSKI BROJEVI MT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    XtraMessageBox.Show(ml_string(5896, "OBAVEZNO PROVJERITE POŠTANSKI BROJ U MT RADI PROMJENE STOPE POREZA NA POTROŠNJU ZA GRAD ZAGREB !!"),
                                    ml_string(5895, "POŠTANSKI BROJEVI MT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Both branches store a "yyyy-MM-dd HH:mm:ss-user" stamp, so ObavijestPP is no
                ' longer empty on later starts.
                SaveSetting(My.Application.Info.AssemblyName, "Param", "ObavijestPP", Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "-" & gUserName)
            Else
                If dt.Rows.Count > 0 Then
                    XtraMessageBox.Show(ml_string(5893, "U PODACIMA ZA MT IMATE UPISANE NEISPRAVNE POŠTANSKE BROJEVE !") & vbNewLine &
                                    ml_string(5894, "OBAVEZNO UNESITE ISPRAVNE PODATKE RADI PROMJENE STOPE POREZA NA POTROŠNJU ZA GRAD ZAGREB !!"),
                                    ml_string(5895, "POŠTANSKI BROJEVI MT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
                SaveSetting(My.Application.Info.AssemblyName, "Param", "ObavijestPP", Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "-" & gUserName)
            End If


        End If

        enable_disable_kontrola()

        Try
            ' Restores the toolbar from %Temp%\<gUserID>.xml. If the file is missing, as on a
            ' first start, the exception is swallowed and the default layout stays.
            dev_ribbon.Toolbar.RestoreLayoutFromXml(Environment.GetEnvironmentVariable("Temp") & "\" & gUserID.ToString & ".xml")
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Returns zadano only for DBNull. Any other value is returned as is, so a stored 0 or "" is
    ''' kept. Example: SusPDV DBNull gives 1, SusPDV 0 gives 0.
    ''' </summary>
    Private Function CfgVrijednost(ByVal vrijednost As Object, ByVal zadano As Object) As Object
        If IsDBNull(vrijednost) Then Return zadano
        Return vrijednost
    End Function

    ''' <summary>
    ''' Inserts the whole document's OuterXml as a new operateri_layout row through the shared
    ''' myConnection, which must already be open. Any failure is swallowed.
    ''' </summary>
    Private Sub SaveXmlToDatabase(ByVal xmlToSave As Xml.XmlDocument)
        Try
            Dim ima As String = "INSERT INTO operateri_layout (layout_xml)   VALUES (@layout_xml)"
            Dim m As New SqlClient.SqlCommand(ima, myConnection)
            m.Parameters.AddWithValue("@layout_xml", xmlToSave.OuterXml)

            m.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The layout is saved before the confirmation question, so the file is rewritten even when the
    ''' user cancels.
    ''' </summary>
    Private Sub frmGlavniForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        dev_ribbon.Toolbar.SaveLayoutToXml(Environment.GetEnvironmentVariable("Temp") & "\" & gUserID.ToString & ".xml")

        If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(5897, "Kraj rada"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            e.Cancel = True
        Else
            ' On Yes the shared connection is closed, then End stops the process at once without
            ' raising further form events.
            myConnection.Close()
            Try
                End
            Catch ex As Exception

            End Try


        End If
    End Sub


    ''' <summary>
    ''' An empty name only shows a message. If no type matches, nothing is shown and no error is
    ''' raised.
    ''' </summary>
    Private Sub PrikaziPregled(ByVal NazivFormePregleda As String, Optional ByVal Tekst As String = "")
        If NazivFormePregleda = "" Then
            XtraMessageBox.Show(ml_string(5900, "U TABLICI PREGLEDI NE POSTOJI NazivForme ZA ŽELJENI PREGLED!"), ml_string(5899, "PREGLEDI"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Try
                Dim Assemblys() As [Assembly] = System.AppDomain.CurrentDomain.GetAssemblies()
                Dim formaPregleda As Form = Nothing
                For Each currentAssembly As [Assembly] In Assemblys
                    ' GetTypes throws ReflectionTypeLoadException when any type in an assembly
                    ' cannot load. That exception is handled below; other exceptions are not
                    ' caught here.
                    Dim types() As Type = currentAssembly.GetTypes()
                    For Each aType As Type In types
                        If aType.IsPublic Then
                            ' Matching uses EndsWith on the full type name, so "X.AfrmPregled"
                            ' also matches "frmPregled". If several types match, the last one
                            ' found wins.
                            If aType.FullName.EndsWith(NazivFormePregleda) Then
                                formaPregleda = CType(currentAssembly.CreateInstance(aType.FullName), Form)
                            End If
                        End If
                    Next
                Next
                If Not formaPregleda Is Nothing Then
                    ' One form class serves two reviews. Only the exact text "Pregled storno
                    ' računa" gets the storno caption; anything else, including the default "",
                    ' gets the orders caption.
                    If NazivFormePregleda = "frmPregledStornoRacuna" Then
                        If Tekst = "Pregled storno računa" Then
                            formaPregleda.Text = ml_string(5200, "PREGLED STORNO RAČUNA")
                        Else
                            formaPregleda.Text = ml_string(5901, "PREGLED NARUDŽBI")
                        End If
                    End If
                    formaPregleda.MdiParent = Me
                    formaPregleda.Show()
                End If
            Catch rtlEx As Reflection.ReflectionTypeLoadException
                ' Lists the message of each loader exception, adding the Fusion log for
                ' file-not-found errors, to show which dependency failed to load.
                Dim sbGreske As New Text.StringBuilder
                For Each exSub As Exception In rtlEx.LoaderExceptions
                    sbGreske.AppendLine(exSub.Message)
                    Dim exFileNotFound As FileNotFoundException = TryCast(exSub, FileNotFoundException)
                    If Not exFileNotFound Is Nothing Then
                        If Not String.IsNullOrEmpty(exFileNotFound.FusionLog) Then
                            sbGreske.AppendLine("Fusion Log:")
                            sbGreske.AppendLine(exFileNotFound.FusionLog)
                        End If
                    End If
                    sbGreske.AppendLine()
                Next
                Dim errMessage As String = sbGreske.ToString()
                XtraMessageBox.Show(ml_string(5902, "GREŠKA PRI PRIKAZU PREGLEDA ") & NazivFormePregleda & vbNewLine + vbNewLine + rtlEx.Message + vbNewLine + vbNewLine + errMessage, ml_string(5899, "PREGLEDI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub bb_kalkulacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_kalkulacija.ItemClick
        ' Uses the default instance, so an open calculation form is reused. The consignment box is
        ' cleared each time so this entry always opens in non-consignment mode.
        frmKalkulacijaTrg.chkKonsignacija.Checked = False
        frmKalkulacijaTrg.MdiParent = Me
        frmKalkulacijaTrg.Show()


    End Sub

End Class
