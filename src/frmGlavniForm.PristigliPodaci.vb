' Main MDI ribbon form code that polls the database for pending work and shows or hides ribbon
' buttons, plus menu handlers that open child forms with this form as their MDI parent.
' PristigliPodaci runs on each Timer1 tick and checks either every MT listed in UdaljeneKonekcije
' for this database or the locally configured default MT. PristigliPodaciLorraren does the same
' kind of check for btnPoruke and btnPodaciLorraren across a fixed list of tables. Both read their
' switches from per-user settings through GetSetting, turn off their own timer when a setting
' disables the feature, and stop at the first query that returns a row. Query errors are caught
' and ignored, so a button keeps the visibility set by the last query that completed.
Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Math

Imports DevExpress.XtraBars
Imports DevExpress.LookAndFeel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Imports ADODB

Imports DevExpress.XtraCharts

Imports Microsoft.VisualBasic.FileIO
Imports System.Net
Imports System.Data.SqlServerCe
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinGrid
Imports System.Threading

Imports System.Drawing.Printing

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Leaves btnPodaci1 visible only if at least one check query finds a row. Each query that
    ''' finds nothing sets the button to Never, and the first query that finds a row sets it to
    ''' Always and returns. The final state is therefore Always if any query matched and Never if
    ''' all were empty.
    ''' </summary>
    Private Sub PristigliPodaci()
        Try
            If OvaBaza.ImaUdaljeneKonekcije = True Then
                'Provjeravam udaljene podatke
                Dim dtMT As DataTable = Nothing
                ' Returns without touching the timer or the button, so the next tick tries again
                ' once the connection is open.
                If myConnection.State <> ConnectionState.Open Then Exit Sub
                ' Single quotes in IDDB are doubled to keep the literal intact, and the group by
                ' returns each MT once, in ascending order.
                dtMT = SelectResult("select MT from UdaljeneKonekcije where MTGlavnaDB=1 and IDDB='" & Replace(OvaBaza.IDDB, "'", "''") & "' group by MT order by MT", Nothing, True)
                ' When this database has no main-database MT rows there is nothing to poll, so the
                ' timer is stopped for good and the button is hidden.
                If dtMT.Rows.Count = 0 Then
                    Timer1.Enabled = False
                    btnPodaci1.Visibility = BarItemVisibility.Never
                    Exit Sub
                End If

                Try
                    Dim dt As DataTable = Nothing
                    Dim MT As Long
                    ' The MTs are checked in order, and the first match ends the whole method, so
                    ' later MTs are only queried while every earlier one found nothing.
                    For i As Integer = 0 To dtMT.Rows.Count - 1
                        MT = dtMT.Rows(i).Item("MT")

                        ' DictPostavkeRadaMT must hold an entry for every MT returned above. A
                        ' missing key throws, the inner Catch absorbs it, and the button keeps the
                        ' value set by the last query that ran.
                        If DictPostavkeRadaMT(MT).MT_KALKTRG = False Then
                            ' Godina is compared with the current calendar year, so unclosed
                            ' documents from an earlier year never show the button. For example,
                            ' early in a new year a document with last year's Godina is ignored.
                            dt = SelectResult("Select KalkulacijeG.ID from KalkulacijeG inner join KalkulacijeS on KalkulacijeG.ID=KalkulacijeS.ID where MT=" & MT & " and Zakljuceno=0 and Godina=" & Year(Date.Now), Nothing, True)
                            If dt.Rows.Count > 0 Then
                                btnPodaci1.Visibility = BarItemVisibility.Always
                                Exit Sub
                            Else
                                btnPodaci1.Visibility = BarItemVisibility.Never
                            End If

                            dt = SelectResult("Select ZapisnikG.ID from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika where MT=" & MT & " and Zakljuceno=0 and RucnoKreiran=1 and Godina=" & Year(Date.Now), Nothing, True)
                            If dt.Rows.Count > 0 Then
                                btnPodaci1.Visibility = BarItemVisibility.Always
                                Exit Sub
                            Else
                                btnPodaci1.Visibility = BarItemVisibility.Never
                            End If

                            dt = SelectResult("Select MT from CjenikPriprema where MT=" & MT, Nothing, True)
                            If dt.Rows.Count > 0 Then
                                btnPodaci1.Visibility = BarItemVisibility.Always
                                Exit Sub
                            Else
                                btnPodaci1.Visibility = BarItemVisibility.Never
                            End If
                        End If

                        ' Runs regardless of the outcome of the MT_KALKTRG block. That block
                        ' either returned early or left the button at Never.
                        If DictPostavkeRadaMT(MT).MT_KALKPRO = False Then
                            dt = SelectResult("Select KalkulacijeProizvG.ID from KalkulacijeProizvG inner join KalkulacijeProizvS on KalkulacijeProizvG.ID=KalkulacijeProizvS.ID where MT=" & MT & " and Zakljuceno=0 and Godina=" & Year(Date.Now), Nothing, True)
                            If dt.Rows.Count > 0 Then
                                btnPodaci1.Visibility = BarItemVisibility.Always
                                Exit Sub
                            Else
                                btnPodaci1.Visibility = BarItemVisibility.Never
                            End If
                        End If

                        ' Transfer documents are matched on the receiving side (Dopremno) with
                        ' Ulaz=1. This check runs for every MT whatever its MT_KALKTRG and
                        ' MT_KALKPRO flags are.
                        dt = SelectResult("Select MedjusklG.ID from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Dopremno=" & MT & " and Zakljuceno=0 and Ulaz=1 and Godina=" & Year(Date.Now), Nothing, True)
                        If dt.Rows.Count > 0 Then
                            btnPodaci1.Visibility = BarItemVisibility.Always
                            Exit Sub
                        Else
                            btnPodaci1.Visibility = BarItemVisibility.Never
                        End If
                    Next
                    dt = Nothing
                Catch ex As Exception

                End Try
            Else
                ' GetSetting falls back to "1" when Aplikacija is missing, which is neither "0"
                ' nor "2", so polling continues in that case. Only an explicit "0" or "2" stops
                ' Timer1.
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "0" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
                    Timer1.Enabled = False
                    btnPodaci1.Visibility = BarItemVisibility.Never
                    Exit Sub
                End If
                ' A missing DefMT setting gives MT 0, so the queries below run for MT 0. A
                ' non-numeric value makes CInt throw, and the outer Catch ends the method.
                Dim defmt As Integer = CInt(GetSetting("Bratenex", "OM", "DefMT", "0"))
                Try
                    Dim dt As DataTable

                    ' These are the same checks as in the remote branch, with the MT flags ignored
                    ' and in a different order. The order only decides which query returns first,
                    ' not whether the button ends up shown.
                    dt = SelectResult("Select KalkulacijeG.ID from KalkulacijeG inner join KalkulacijeS on KalkulacijeG.ID=KalkulacijeS.ID where MT=" & defmt & " and Zakljuceno=0 and Godina=" & Year(Date.Now), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        btnPodaci1.Visibility = BarItemVisibility.Always
                        Exit Sub
                    Else
                        btnPodaci1.Visibility = BarItemVisibility.Never
                    End If

                    dt = SelectResult("Select KalkulacijeProizvG.ID from KalkulacijeProizvG inner join KalkulacijeProizvS on KalkulacijeProizvG.ID=KalkulacijeProizvS.ID where MT=" & defmt & " and Zakljuceno=0 and Godina=" & Year(Date.Now), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        btnPodaci1.Visibility = BarItemVisibility.Always
                        Exit Sub
                    Else
                        btnPodaci1.Visibility = BarItemVisibility.Never
                    End If

                    dt = SelectResult("Select ZapisnikG.ID from ZapisnikG inner join ZapisnikS on ZapisnikG.ID=ZapisnikS.IDZapisnika where MT=" & defmt & " and Zakljuceno=0 and RucnoKreiran=1 and Godina=" & Year(Date.Now), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        btnPodaci1.Visibility = BarItemVisibility.Always
                        Exit Sub
                    Else
                        btnPodaci1.Visibility = BarItemVisibility.Never
                    End If

                    dt = SelectResult("Select MedjusklG.ID from MedjusklG inner join MedjusklS on MedjusklG.ID=MedjusklS.IDGlave where Dopremno=" & defmt & " and Zakljuceno=0 and Ulaz=1 and Godina=" & Year(Date.Now), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        btnPodaci1.Visibility = BarItemVisibility.Always
                        Exit Sub
                    Else
                        btnPodaci1.Visibility = BarItemVisibility.Never
                    End If

                    dt = SelectResult("Select MT from CjenikPriprema where MT=" & defmt, Nothing, True)
                    If dt.Rows.Count > 0 Then
                        btnPodaci1.Visibility = BarItemVisibility.Always
                        Exit Sub
                    Else
                        btnPodaci1.Visibility = BarItemVisibility.Never
                    End If

                    dt = Nothing
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each tick repeats the full pending-data check, so the button follows changes made in the
    ''' database while this form is open.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        PristigliPodaci()

    End Sub

    Private Sub bb_gastro_opcije_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_gastro_opcije.ItemClick
        frmOpcijeGastroArtikala.MdiParent = Me
        ' Tag is set to an empty string on the default instance before it is shown.
        frmOpcijeGastroArtikala.Tag = ""
        frmOpcijeGastroArtikala.Show()
    End Sub

    Private Sub bb_devizna_kalk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_devizna_kalk.ItemClick
        frmPrimkaKalkulacijaDev.MdiParent = Me
        frmPrimkaKalkulacijaDev.Show()
    End Sub

    Private Sub bb_vp_racun_trg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_vp_racun_trg.ItemClick
        ' A default form instance that is closed while shown is disposed, so the next reference to
        ' frmRacun_Virman creates a fresh instance, and the settings below are applied to that new
        ' form.
        If frmRacun_Virman.Visible = True Then
            frmRacun_Virman.Close()
        End If
        frmRacun_Virman.MdiParent = Me

        ' These settings put the invoice form into its trade wholesale mode: delivery-note and
        ' consignment unchecked, the export group hidden, the foreign-currency option offered and
        ' chkTrg checked. They are applied before Show.
        frmRacun_Virman.chkOtpremnica.Checked = False
        frmRacun_Virman.chkKonsignacija.Checked = False
        frmRacun_Virman.Text = ml_string(2996, "Veleprodajni račun")
        frmRacun_Virman.gbIzvoz.Visible = False
        frmRacun_Virman.chkDevizni.Visible = True
        frmRacun_Virman.chkTrg.Checked = True
        frmRacun_Virman.Show()
    End Sub

    ''' <summary>
    ''' Reports whether a request to a fixed web address gets a response. GetResponse throws both on
    ''' network failure and on an HTTP error status, and either case returns False. No timeout is
    ''' set, so the caller waits up to the WebRequest default.
    ''' </summary>
    Private Function IsConnectionAvailable() As Boolean
        Dim ReturnValue As Boolean

        Dim objUrl As New System.Uri("http://www.softwarevendor.example/")
        Dim objWebReq As System.Net.WebRequest
        objWebReq = System.Net.WebRequest.Create(objUrl)
        Dim objResp As System.Net.WebResponse
        Try
            ' Attempt to get a response       
            objResp = objWebReq.GetResponse()
            ' The response is closed so its underlying connection is released.
            objResp.Close()
            objWebReq = Nothing
            ReturnValue = True
        Catch ex As Exception
            ' If exception thrown then couldn't get response from address  
            ReturnValue = False
        End Try
        Return ReturnValue
    End Function

    ''' <summary>
    ''' The message button is refreshed first and independently. The Lorraren checks below run only
    ''' when Lorraren is not "0" and Aplikacija is neither "1" nor "2".
    ''' </summary>
    Private Sub PristigliPodaciLorraren()
        ' An empty DefMT is different from a missing one, which reads as "0". In the empty case
        ' only the warning is shown, and neither button nor Timer2 is changed on this call.
        If GetSetting("Bratenex", "OM", "DefMT", "0") = "" Then
            Poruka(ml_string(5919, "POSTAVITE ZADANO MJESTO TROŠKA !"))
            ' Pumps pending window messages so the warning is drawn before the method returns.
            Application.DoEvents()
        Else
            Dim defmt As Integer = CInt(GetSetting("Bratenex", "OM", "DefMT", "0"))
            Try
                Dim dt As DataTable

                ' Messages count when they are addressed to the default MT (MTPrima), belong to
                ' the current year and have any SmartCommStatus other than 3.
                dt = SelectResult("Select ID from IPoruke where MTPrima=" & defmt & " and SmartCommStatus <> 3 and Godina=" & Year(Date.Now), Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPoruke.Visibility = BarItemVisibility.Always
                Else
                    btnPoruke.Visibility = BarItemVisibility.Never
                End If
            Catch ex As Exception

            End Try

            ' A missing Lorraren setting reads as "0", so without the setting Timer2 stops and the
            ' button stays hidden.
            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                Timer2.Enabled = False
                btnPodaciLorraren.Visibility = BarItemVisibility.Never
                Exit Sub
            Else
                ' Unlike the check in PristigliPodaci, the default "1" here means a missing
                ' Aplikacija setting turns Lorraren polling off.
                If GetSetting("Bratenex", "OM", "Aplikacija", "1") = "1" Or GetSetting("Bratenex", "OM", "Aplikacija", "1") = "2" Then
                    Timer2.Enabled = False
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                    Exit Sub
                End If
            End If

            Try
                Dim dt As DataTable

                ' LorrarenStatus 0 marks rows not yet sent. The first table with any such row shows
                ' the button and stops the remaining queries.
                dt = SelectResult("Select ID from Adresar where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select ID from Odjeli where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select MT from MT where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select MT from Brivovik where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select ID from Operateri where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select ID from Artikli where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select MT from CjenikPriprema where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select ID from VrstePlacanja where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If


                dt = SelectResult("Select ID from PrimkeG where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select ID from MPRGlava where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If


                dt = SelectResult("Select ID from PovratG where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                ' Only inventories with VrstaInventure = 1, Zakljuceno = 1 and Storno = 0 count
                ' here. Other pending inventory rows never show the button.
                dt = SelectResult("Select ID from InventuraG where VrstaInventure = 1 and Zakljuceno=1 and Storno=0 and LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select IDJMJ from JMJ where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                dt = SelectResult("Select MT from Artikli_Akcija where LorrarenStatus = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                'Narudzbe 100=Narudzbe kupcima iz inozemstva
                dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('100',Napomena) <> 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                'Narudzbe 101
                dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('101',Napomena) <> 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                'Narudzbe koje nisu 100 i 101,narudzbe kupcima,hrvatskim trg
                dt = SelectResult("Select ID from NarucivanjeG where LorrarenStatus = 0 and Zakljuceno=1 and CHARINDEX('100',ISNULL(Napomena,'')) = 0 and CHARINDEX('101',ISNULL(Napomena,'')) = 0", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                ' This table is pending at LorrarenStatus 2, not 0.
                dt = SelectResult("Select ID from TMP_InventuraSBrivovik where LorrarenStatus = 2", Nothing, True)
                If dt.Rows.Count > 0 Then
                    btnPodaciLorraren.Visibility = BarItemVisibility.Always
                    Exit Sub
                Else
                    btnPodaciLorraren.Visibility = BarItemVisibility.Never
                End If

                ' Reached only when no table had a pending row, with the button already set to
                ' Never by the last check.
                dt = Nothing
            Catch ex As Exception

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Bound to both the ribbon button and AlertControl1's alert click, so clicking an alert popup
    ''' opens the same form. poruka_radim is called with False and empty texts before the form is
    ''' shown.
    ''' </summary>
    Private Sub bb_B2B_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlertControl1.AlertClick, bb_B2B.ItemClick
        poruka_radim(False, "", "")
        frm_b2b_podaci.MdiParent = Me
        frm_b2b_podaci.Show()
    End Sub

    Private Sub bb_brze_tipke_kopiranje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_brze_tipke_kopiranje.ItemClick
        frmBrzeTipkeKopiraj.MdiParent = Me
        frmBrzeTipkeKopiraj.Show()
    End Sub

    Private Sub bb_tecaj_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_tecaj.ItemClick
        frmTecaj.MdiParent = Me
        frmTecaj.Show()
    End Sub

    Private Sub bb_predef_poruke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_predef_poruke.ItemClick
        frmPredefiniranePoruke.MdiParent = Me
        frmPredefiniranePoruke.Show()
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        ' Uses the same empty-DefMT guard as PristigliPodaciLorraren. With no default MT set, the
        ' demo period and licence checks are skipped and the warning is shown on every tick
        ' instead.
        If GetSetting("Bratenex", "OM", "DefMT", "0") = "" Then
            Poruka(ml_string(5919, "POSTAVITE ZADANO MJESTO TROŠKA !"))
            Application.DoEvents()
        Else
            ProvjeriDan() 'Provjeravam da li je isteklo demo razdoblje
            ' The licence check runs for the active connection ID and only after ProvjeriDan has
            ' returned.
            check_lic(IDAktivneKonekcije, False)
        End If
    End Sub

    Private Sub bb_sankovi_uskladjenje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_sankovi_uskladjenje.ItemClick
        frmPodsankovi.MdiParent = Me
        frmPodsankovi.Show()
    End Sub

    Private Sub bb_ponuda_trg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_ponuda_trg.ItemClick
        frmPonuda.MdiParent = Me
        frmPonuda.Show()
    End Sub

    Private Sub bb_ucitaj_kalk_excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb_ucitaj_kalk_excel.ItemClick
        frmImportKalkulacijeXLS.MdiParent = Me
        frmImportKalkulacijeXLS.Show()
    End Sub

    ''' <summary>
    ''' No Handles clause is given here, so this runs only if the handler is attached elsewhere. It
    ''' opens the fixed address through the shell, and any failure to start the process is ignored.
    ''' </summary>
    Private Sub lblPostojiNovijaVerzija_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start("http://www.softwarevendor.example")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Like the other menu handlers, this shows the default instance as an MDI child. A form that
    ''' is already open is brought up again rather than duplicated.
    ''' </summary>
    Private Sub bb_brze_tipke_auto_Click_1(sender As System.Object, e As System.EventArgs) Handles bb_brze_tipke_auto.ItemClick
        frmAutoBrzeTipke.MdiParent = Me
        frmAutoBrzeTipke.Show()
    End Sub

    Private Sub bb_ucitaj_deviznu_kalk_excel_Click(sender As System.Object, e As System.EventArgs) Handles bb_ucitaj_deviznu_kalk_excel.ItemClick
        frmImportDevKalkulacijeXLS.MdiParent = Me
        frmImportDevKalkulacijeXLS.Show()
    End Sub

End Class
