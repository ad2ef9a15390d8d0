' Handles ribbon commands of the main MDI form, and all database work here runs on the shared
' myConnection. Most handlers attach a form's default instance as an MDI child and show it. The
' longer handlers are different: two ask for confirmation and then bulk-update data (closing
' timestamps on 'U' documents per MT, and EAN rows for articles that lack one), calling
' poruka_radim with False before the work and with True on both the success and the error path.
' The helpdesk handlers write the message to config and open its link. The Lorraren handler probes
' many tables for rows with LorrarenStatus = 0 and sets the visibility of
' frmPristigliPodaciLorraren's controls before showing it.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' After confirmation, walks every MT in the MT table in ascending order. For each one it finds
    ''' the latest lock date and rewrites DatumZaklj on closed 'U' documents dated on or after it.
    ''' The date part is kept and the time of day is replaced with a fixed value per document kind:
    ''' receipts get 00:00:01, incoming transfers 00:00:02 and production 00:00:03. Returns get
    ''' 23:59:58, write-offs 23:59:57 and outgoing transfers 23:59:56. Within one day, inbound
    ''' documents therefore carry earlier timestamps than outbound ones.
    ''' </summary>
    Private Sub bb_retroaktivno_postavi_datume_na_dokumentima_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_retroaktivno_postavi_datume_na_dokumentima.ItemClick
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5946, "OVA PROCEDURA ĆE SVIM UGOSTITELJSKIM ULAZNIM I IZLAZNIM DOKUMENTIMA PROMIJENITI DATUM ZAKLJUČENJA ZA 2015 GODINU, NAKON ZADNJEG DATUMA ZAKLJUČENJA POSLOVANJA.") + vbNewLine + vbNewLine + MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5947, "AŽURIRANJE DATUM ZAKLJ."), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            ' Every loop iteration overwrites this with the MT's own lock date before it is bound
            ' to @minlock.
            Dim minlock As Date = DateSerial(2015, 1, 1)
            Dim dt_MT_all As DataTable = Nothing
            Dim dt_LockDatum As DataTable = Nothing
            Dim cmd As New SqlCommand("", myConnection)
            ' A timeout of 0 lets the batch run without a time limit, since the six updates can
            ' touch many rows per MT.
            cmd.CommandTimeout = 0
            poruka_radim(False, "", "")
            Try
                dt_MT_all = SelectResult("Select MT from MT order by MT", Nothing, True)
                If dt_MT_all.Rows.Count > 0 Then
                    For i = 0 To dt_MT_all.Rows.Count - 1
                        ' MAX without GROUP BY always returns exactly one row, and ISNULL turns
                        ' "no lock on or after 2015-01-01" into 2015-01-01. For example, locks on
                        ' 2015-03-31 and 2015-06-30 give 2015-06-30, while an MT with no such
                        ' locks gives 2015-01-01.
                        dt_LockDatum = SelectResult("select isnull(max(lockDatum),'2015-01-01') LockDatum from Lock where mt=" & dt_MT_all.Rows(i)("MT") & " and LockDatum >= '2015-01-01'", Nothing, True)
                        ' Row 0 always exists because of the aggregate query above, so no
                        ' empty-table check is needed.
                        minlock = CDate(dt_LockDatum.Rows(0)("LockDatum"))
                        ' Style 120 formats the date as yyyy-mm-dd hh:mi:ss, and varchar(10) keeps
                        ' only the date, to which the fixed time is appended. For example, a
                        ' return closed at 2015-07-14 16:42:10 becomes 2015-07-14 23:59:58.
                        ' MedjusklG is updated twice: rows where this MT is Dopremno with Ulaz=1
                        ' take the morning time, and rows where it is Otpremno with Ulaz=0 take
                        ' 23:59:56. The filters compare the value before rewriting, and the date
                        ' part never changes, so a second run selects the same rows.
                        cmd.CommandText = " UPDATE PrimkeG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 00:00:01' where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and MT=@MT;" &
                                                 " UPDATE MedjusklG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 00:00:02'" &
                                                 " where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and Dopremno=@MT and Ulaz=1;" &
                                                 " UPDATE ProizvodnjaG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 00:00:03'" &
                                                 " where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and MT=@MT;" &
                                                 " UPDATE PovratG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 23:59:58'" &
                                                 " where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and MT=@MT;" &
                                                 " UPDATE OtpisG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 23:59:57'" &
                                                 " where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and MT=@MT;" &
                                                 " UPDATE MedjusklG SET DatumZaklj=convert(varchar(10), datumzaklj, 120) + ' 23:59:56'" &
                                                 " where VrstaSkladista='U' and DatumZaklj >= @minlock and Zakljuceno=1" & " and Otpremno=@MT and Ulaz=0"
                        ' The same command object is reused for every MT, so the previous
                        ' iteration's parameters must be removed first, or the names would be
                        ' added twice.
                        cmd.Parameters.Clear()
                        ' minlock is sent as a date value, which SQL Server compares directly
                        ' with DatumZaklj.
                        cmd.Parameters.AddWithValue("@minlock", minlock)
                        ' This one @MT value binds MT, Dopremno and Otpremno across all six
                        ' statements.
                        cmd.Parameters.AddWithValue("@MT", dt_MT_all.Rows(i)("MT"))
                        ' Each MT's batch executes as its own command. If one throws, the catch
                        ' ends the loop: later MTs are not processed, and this method does not
                        ' undo batches that already ran.
                        cmd.ExecuteNonQuery()
                    Next
                End If
                poruka_radim(True, "", "")
                Call XtraMessageBox.Show(MLString.ml_string(5948, "DATUMI ZAKLJUČENJA NA UGOSTITELJSKIM DOKUMENTIMA USPJEŠNO AŽURIRANI!"),
                                         MLString.ml_string(5949, "DATUMI ZAKLJUČENJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                poruka_radim(True, "", "")
                Call XtraMessageBox.Show(MLString.ml_string(5950, "GREŠKA PRI PROMJENI DATUMA ZAKLJUČENJA") + vbNewLine + vbNewLine + ex.Message,
                                         MLString.ml_string(5951, "GREŠKA - DATUMI ZAKLJUČENJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
        End If
    End Sub

    Private Sub bb_test_fiscalphone_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_test_fiscalphone.ItemClick
        frmFiscalPhone.MdiParent = Me
        frmFiscalPhone.Show()
    End Sub

    ''' <summary>
    ''' After confirmation, selects articles whose ID does not appear in EAN.IDArtikla and inserts
    ''' one main EAN row for each. The code is the letter T followed by the ID, so article 1234 gets
    ''' "T1234" with GlavniEAN = 1. Because the selection excludes articles that already have any
    ''' EAN row, running it again only touches articles still without one.
    ''' </summary>
    Private Sub bb_kreiraj_EAN_nasumice_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kreiraj_EAN_nasumice.ItemClick
        If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?") + vbNewLine + vbNewLine + MLString.ml_string(5925, "OVA PROCEDURA ĆE KREIRATI EAN KODOVE NASUMICE ZA ARTIKLE KOJI NEMAJU EAN KOD. EAN KODOVI ĆE BITI IDENTIČNI KAO I IDARTIKLA U SUSTAVU."),
                                                      MLString.ml_string(5926, "KREIRANJE EAN-A"), _
                                                      MessageBoxButtons.YesNo, _
                                                      MessageBoxIcon.Question, _
                                                      MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        Else
            Try
                Dim query As String = ""
                Dim dt_Artikli As DataTable = Nothing
                Dim cmd As New SqlCommand("", myConnection)
                cmd.CommandTimeout = 0
                poruka_radim(False, "", "")
                ' Processes pending window messages before the blocking loop, so the UI can
                ' repaint after poruka_radim.
                Application.DoEvents()
                ' GROUP BY on the ID yields one row per article, so each article receives a single
                ' insert.
                dt_Artikli = SelectResult("Select Artikli.ID from Artikli where ID NOT in (Select IDArtikla from EAN) group by Artikli.ID order by Artikli.ID", Nothing, True)
                For i = 0 To dt_Artikli.Rows.Count - 1
                    query = "INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) Values (@EAN, @IDArtikla, 1)"
                    cmd.CommandText = query
                    ' The parameters are cleared each pass because the same command object is
                    ' reused for every article.
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@EAN", "T" & dt_Artikli.Rows(i)("ID"))
                    cmd.Parameters.AddWithValue("@IDArtikla", dt_Artikli.Rows(i)("ID"))
                    ' Each insert commits on its own. If one fails, the catch stops the loop with
                    ' the earlier rows kept, and a re-run picks up only the remaining articles.
                    cmd.ExecuteNonQuery()
                Next
                poruka_radim(True, "", "")
                Poruka(MLString.ml_string(5927, "EAN KODOVI USPJEŠNO KREIRANI !"))
                Application.DoEvents()
            Catch ex As Exception
                poruka_radim(True, "", "")
                Call XtraMessageBox.Show(MLString.ml_string(5928, "GREŠKA PRI UNOSU EAN KODA !") + vbNewLine + vbNewLine + ex.Message, MLString.ml_string(5926, "KREIRANJE EAN-A"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        ' Uses the form's default instance, so repeated clicks reuse the same open form instead of
        ' creating new ones. Setting MdiParent makes it a child window of this main form.
        frmStaviGlavniEan.MdiParent = Me
        frmStaviGlavniEan.Show()
    End Sub

    Private Sub bb_azur_mprnorm_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azur_mprnorm.ItemClick
        frmAzurirajMPRNorm.MdiParent = Me
        frmAzurirajMPRNorm.Show()
    End Sub

    Private Sub bb_azur_mprporezi_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_azur_mprporezi.ItemClick
        frmAzurirajMPRPorezi.MdiParent = Me
        frmAzurirajMPRPorezi.Show()
    End Sub

    Private Sub bb_ispravak_inventure_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ispravak_inventure.ItemClick
        frmIspravakInventure.MdiParent = Me
        frmIspravakInventure.Show()
    End Sub

    Private Sub bb_genereiranje_MPRMenu_iz_menudesignera_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_genereiranje_MPRMenu_iz_menudesignera.ItemClick
        frmGeneriranjeMprMenu.MdiParent = Me
        frmGeneriranjeMprMenu.Show()
    End Sub

    Private Sub bb_kontrola_mprnorm_za_menu_artikle_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kontrola_mprnorm_za_menu_artikle.ItemClick
        frmKontrolaMPRMenuMPRStavke.MdiParent = Me
        frmKontrolaMPRMenuMPRStavke.Show()
    End Sub

    Private Sub bb_promjena_djelatnika_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_promjena_djelatnika.ItemClick
        ' The shared connection is closed before the modal login dialog opens. Every handler here
        ' executes commands on myConnection, so they rely on it being open again after the dialog
        ' returns.
        myConnection.Close()
        frmLogin.ShowDialog()
    End Sub

    Private Sub bb_inventurna_lista_bez_pripreme_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_inventurna_lista_bez_pripreme.ItemClick
        frmInventura_ListaBezPripreme.MdiParent = Me
        frmInventura_ListaBezPripreme.Show()
    End Sub

    Private Sub bb_zapisnik_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_zapisnik.ItemClick
        frmZapisnik.MdiParent = Me
        frmZapisnik.Show()
    End Sub

    Private Sub bb_cjenik_ispis_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_cjenik_ispis.ItemClick
        frmIspisCjenikaUGO.MdiParent = Me
        frmIspisCjenikaUGO.Show()
    End Sub

    ''' <summary>
    ''' Runs on every change of the edit value. The update has no WHERE clause, so it writes the
    ''' message to every row of config.
    ''' </summary>
    Private Sub bei_helpdesk_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles bei_helpdesk.EditValueChanged
        Try
            Dim cmd_save_config As New SqlClient.SqlCommand("update config set msg_helpdesk=@msg_helpdesk", myConnection)
            ' Concatenating with "" turns a Nothing edit value into an empty string, so the
            ' parameter always carries a string.
            cmd_save_config.Parameters.AddWithValue("@msg_helpdesk", "" & bei_helpdesk.EditValue)
            cmd_save_config.ExecuteNonQuery()
            ' The caption is changed only after the update succeeds, so on a database error it
            ' keeps its old text.
            bb_helpdesk.Caption = bei_helpdesk.EditValue
        Catch ex As Exception
            Call XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub bei_helpdesk_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bei_helpdesk.ItemClick
    End Sub

    Private Sub bb_helpdesk_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_helpdesk.ItemClick
        ' Concatenating with "" makes a Nothing link count as blank, so Process.Start is reached
        ' only with non-blank text.
        If String.IsNullOrWhiteSpace("" & bei_helpdesk_link.EditValue) Then Exit Sub
        Process.Start(bei_helpdesk_link.EditValue)
    End Sub

    Private Sub bb_obracun_kala_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_obracun_kala.ItemClick
        frm_kalo.MdiParent = Me
        frm_kalo.Show()
    End Sub

    Private Sub bb_nabava_po_dobavljacu_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_nabava_po_dobavljacu.ItemClick
        frmPregledNabavePoDobavljacu.MdiParent = Me
        frmPregledNabavePoDobavljacu.Show()
    End Sub


    ''' <summary>
    ''' Wired to bb_evidencija_plavog_dizela, not to a BarButtonItem2 control.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_evidencija_plavog_dizela.ItemClick
        frmPregledPlavogDizela.MdiParent = Me
        frmPregledPlavogDizela.Show()
    End Sub

    ''' <summary>
    ''' Shared by both Lorraren buttons. Eighteen queries run in sequence, and each fetches the
    ''' matching keys only to test whether the row count is above zero. All visibility settings are
    ''' applied to the form's default instance before it is shown, so a reopened form reflects the
    ''' current database state.
    ''' </summary>
    Private Sub btnPodaciLorraren1_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnPodaciLorraren1.ItemClick, btnPodaciLorraren.ItemClick
        Try
            Dim dt As DataTable
            ' Each check below looks for rows whose LorrarenStatus is 0. Master data shows both a
            ' button and a checkbox, while document tables show only a button.
            dt = SelectResult("Select ID from Adresar where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnAdresar.Visible = True
                frmPristigliPodaciLorraren.chkPartneri.Visible = True
            Else
                frmPristigliPodaciLorraren.btnAdresar.Visible = False
                frmPristigliPodaciLorraren.chkPartneri.Visible = False
            End If

            dt = SelectResult("Select ID from Odjeli where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnOdjeli.Visible = True
                frmPristigliPodaciLorraren.chkOdjeli.Visible = True
            Else
                frmPristigliPodaciLorraren.btnOdjeli.Visible = False
                frmPristigliPodaciLorraren.chkOdjeli.Visible = False
            End If

            dt = SelectResult("Select MT from MT where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnMT.Visible = True
                frmPristigliPodaciLorraren.chkMT.Visible = True
            Else
                frmPristigliPodaciLorraren.btnMT.Visible = False
                frmPristigliPodaciLorraren.chkMT.Visible = False
            End If

            dt = SelectResult("Select MT from Brivovik where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnBrivovik.Visible = True
                frmPristigliPodaciLorraren.chkBrivovik.Visible = True
            Else
                frmPristigliPodaciLorraren.btnBrivovik.Visible = False
                frmPristigliPodaciLorraren.chkBrivovik.Visible = False
            End If

            dt = SelectResult("Select ID from Operateri where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnOperateri.Visible = True
                frmPristigliPodaciLorraren.chkOperateri.Visible = True
            Else
                frmPristigliPodaciLorraren.btnOperateri.Visible = False
                frmPristigliPodaciLorraren.chkOperateri.Visible = False
            End If

            dt = SelectResult("Select ID from Artikli where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnArtikli.Visible = True
                frmPristigliPodaciLorraren.chkArtikli.Visible = True
            Else
                frmPristigliPodaciLorraren.btnArtikli.Visible = False
                frmPristigliPodaciLorraren.chkArtikli.Visible = False
            End If

            dt = SelectResult("Select MT from CjenikPriprema where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnCjenik.Visible = True
                frmPristigliPodaciLorraren.chkCjenik.Visible = True
            Else
                frmPristigliPodaciLorraren.btnCjenik.Visible = False
                frmPristigliPodaciLorraren.chkCjenik.Visible = False
            End If

            dt = SelectResult("Select ID from VrstePlacanja where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnVrstePlacanja.Visible = True
                frmPristigliPodaciLorraren.chkVrstePlacanja.Visible = True
            Else
                frmPristigliPodaciLorraren.btnVrstePlacanja.Visible = False
                frmPristigliPodaciLorraren.chkVrstePlacanja.Visible = False
            End If

            ' Receipts are split by VrstaSkladista: 'T' rows drive btnTrgPrimke here, and 'U' rows
            ' drive btnUgoPrimke below.
            dt = SelectResult("Select ID from PrimkeG where VrstaSkladista = 'T' and LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnTrgPrimke.Visible = True
            Else
                frmPristigliPodaciLorraren.btnTrgPrimke.Visible = False
            End If

            dt = SelectResult("Select ID from PrimkeG where VrstaSkladista = 'U' and LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnUgoPrimke.Visible = True
            Else
                frmPristigliPodaciLorraren.btnUgoPrimke.Visible = False
            End If

            dt = SelectResult("Select ID from MPRGlava where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnPromet.Visible = True
            Else
                frmPristigliPodaciLorraren.btnPromet.Visible = False
            End If

            dt = SelectResult("Select ID from PovratG where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnPovrati.Visible = True
            Else
                frmPristigliPodaciLorraren.btnPovrati.Visible = False
            End If

            ' Only inventories with VrstaInventure 1 that are closed (Zakljuceno=1) and not
            ' cancelled (Storno=0) make this button visible.
            dt = SelectResult("Select ID from InventuraG where VrstaInventure = 1 and Zakljuceno=1 and Storno=0 and LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnInventure.Visible = True
            Else
                frmPristigliPodaciLorraren.btnInventure.Visible = False
            End If

            ' JMJ is keyed by IDJMJ rather than ID, and its checkbox is named chkJMJ rather than
            ' matching the button name.
            dt = SelectResult("Select IDJMJ from JMJ where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnJedMjere.Visible = True
                frmPristigliPodaciLorraren.chkJMJ.Visible = True
            Else
                frmPristigliPodaciLorraren.btnJedMjere.Visible = False
                frmPristigliPodaciLorraren.chkJMJ.Visible = False
            End If

            dt = SelectResult("Select MT from Artikli_Akcija where LorrarenStatus = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnAkcije.Visible = True
                frmPristigliPodaciLorraren.chkAkcije.Visible = True
            Else
                frmPristigliPodaciLorraren.btnAkcije.Visible = False
                frmPristigliPodaciLorraren.chkAkcije.Visible = False
            End If

            ' Orders are split into three buttons by the text of Napomena: containing '100',
            ' containing '101', or containing neither. A note such as '10100' holds both
            ' substrings, so it counts toward both the 100 and the 101 buttons. A NULL Napomena
            ' makes CHARINDEX return NULL here, so such orders are excluded from the first two
            ' checks.
            dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('100',Napomena) <> 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnNarudzbe.Visible = True
            Else
                frmPristigliPodaciLorraren.btnNarudzbe.Visible = False
            End If

            dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('101',Napomena) <> 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnNarudzbe101.Visible = True
            Else
                frmPristigliPodaciLorraren.btnNarudzbe101.Visible = False
            End If

            ' ISNULL turns a NULL Napomena into an empty string, so orders without a note land in
            ' this "other" group.
            dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('100',ISNULL(Napomena,'')) = 0 and CHARINDEX('101',ISNULL(Napomena,'')) = 0", Nothing, True)
            If dt.Rows.Count > 0 Then
                frmPristigliPodaciLorraren.btnNarudzbeOstalo.Visible = True
            Else
                frmPristigliPodaciLorraren.btnNarudzbeOstalo.Visible = False
            End If
            dt = Nothing

            ' Reached only if all eighteen queries succeeded. Any exception skips showing the form
            ' and leaves its controls partly updated.
            frmPristigliPodaciLorraren.MdiParent = Me
            frmPristigliPodaciLorraren.Show()

        Catch ex As Exception
            Call XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
