' Main ribbon window of the application. The constructor localizes the DevExpress controls, builds
' the title from the version and licence, and loads the skin list. The Load handler shows the user
' and helpdesk text, fits the logo as the background and sets the initial Lorraren button state.
' Two timers poll for incoming data: Timer2 picks either the LORRAREN routine or the generic
' external-interface routine, and Timer_b2b starts a worker thread that hands the B2B check back
' to the UI thread. Most other handlers open a default form instance as an MDI child, sometimes
' presetting checkboxes and a caption so one form serves several document kinds.
Imports System.Threading
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraBars.Localization

Partial Public Class frmGlavniForm
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Polls the external import interfaces and shows or hides the Lorraren button depending on
    ''' whether JUPITER data is waiting. Any exception inside is caught and ignored, so a failed
    ''' poll leaves the button as it was and Timer2 still running.
    ''' </summary>
    Private Sub PristigliPodaciVI()

        Try

            ' When ProvjeriVI reports False, Timer2 is switched off and the button is hidden.
            ' Polling therefore stops for the rest of the session unless something else re-enables
            ' the timer.
            If Not ProvjeriVI() Then
                Timer2.Enabled = False
                btnPodaciLorraren1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                Exit Sub
            End If

            Dim postoji As Boolean = False

            ' Only the "JUPITER - UVOZ" entry is checked here, and postoji holds its result. Every
            ' other interface in mVIIMPORT is skipped.
            For Each myVI As KeyValuePair(Of String, clsVanjskiInterface) In mVIIMPORT
                If myVI.Key = "JUPITER - UVOZ" Then
                    Dim dt As DataTable = Nothing
                    ' DefMT is read as a string that defaults to "0" and is converted with CLng. A
                    ' non-numeric value throws and ends up in the Catch below.
                    postoji = VI_Dohvati_Jupiter_H(CLng(GetSetting("Bratenex", "OM", "DefMT", "0")), myVI.Value)
                End If
            Next

            ' While b2b_aktivan is True, this routine leaves the button visibility alone, whatever
            ' the JUPITER check returned.
            If Not b2b_aktivan Then

                If postoji Then
                    btnPodaciLorraren1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                Else
                    btnPodaciLorraren1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
                End If
            End If
        Catch ex As Exception


        End Try

    End Sub
    ''' <summary>
    ''' Runs before the form is first shown. It fills the status captions, builds the background
    ''' from the logo resource and sets the Lorraren button from the stored setting, which the timer
    ''' polls may change later.
    ''' </summary>
    Private Sub frmGlavniForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bsi_user.Caption = gUserName

        ' The code reads Rows(0) without a row count check, so the config table must return at
        ' least one row. An empty result throws here, outside any Try.
        Dim dt As DataTable = SelectResult("select msg_helpdesk from config", Nothing, True)
        bei_helpdesk.EditValue = dt.Rows(0).Item("msg_helpdesk")
        bb_helpdesk.Caption = dt.Rows(0).Item("msg_helpdesk")
        ' Works on a copy of the logo resource, so the crop below does not touch the resource
        ' image itself.
        Dim image As New Bitmap(My.Resources.SO_logo)


        Debug.Print(Me.Height)

        Debug.Print(dev_ribbon.Height)

        Debug.Print(RibbonStatusBar1.Height)

        Try
            ' Crops a window-sized area from the centre of the logo. Example: a 1920x1080 logo, a
            ' 1000x700 form, a 150 ribbon and a 30 status bar give w=940 and h=520, so the
            ' rectangle starts at x=(1920-940)/2=490 and y=(1080-520)/2=280.
            Dim w As Integer = Me.Width - 60
            Dim h As Integer = Me.Height - dev_ribbon.Height - RibbonStatusBar1.Height

            ' The / operator yields Double values, which are converted to Integer for the
            ' Rectangle. If the form is larger than the logo, the origin goes negative and Clone
            ' throws, so the Catch uses the full logo instead.
            Dim rect As Rectangle = New Rectangle((image.Width - w) / 2, (image.Height - h) / 2, w, h)
            Dim cropped As Bitmap = image.Clone(rect, image.PixelFormat)
            Me.BackgroundImage = cropped
        Catch ex As Exception
            Me.BackgroundImage = My.Resources.SO_logo
        End Try

        ' Stretch makes either the cropped part or the full logo fill the client area.
        Me.BackgroundImageLayout = ImageLayout.Stretch

        ' Only the exact string "1" shows the button. Any other stored value, or no value, hides
        ' it.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "1" Then
            btnPodaciLorraren1.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
        Else
            btnPodaciLorraren1.Visibility = DevExpress.XtraBars.BarItemVisibility.Never
        End If

        ' The string is converted with VB rules: "0" gives False, any other number gives True.
        ' This value lives under the assembly-name section, not under "Bratenex".
        bc_bez_B2B.Checked = CType(GetSetting(My.Application.Info.AssemblyName, "Param", "BezB2B", "0"), Boolean)

    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        ' The timer can tick before mVIIMPORT is filled. Only one polling routine runs per tick,
        ' and an LORRAREN entry takes priority over the generic interfaces.
        If mVIIMPORT IsNot Nothing Then
            If mVIIMPORT.ContainsKey("LORRAREN") Then
                Call PristigliPodaciLorraren()
            Else
                Call PristigliPodaciVI()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each handler of this kind uses the VB default instance of the form. Repeated clicks
    ''' therefore show the same window again, and a new instance is created only after the previous
    ''' one has been closed and disposed.
    ''' </summary>
    Private Sub bb_adresar_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_adresar.ItemClick

        frmAdresar.MdiParent = Me
        frmAdresar.Show()

    End Sub

    Private Sub bb_artikli_ugostiteljski_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_artikli_ugostiteljski.ItemClick

        frmArtikliUgo.MdiParent = Me
        frmArtikliUgo.Show()

    End Sub

    Private Sub bb_artikli_trgovacki_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_artikli_trgovacki.ItemClick

        frmArtikliTrg.MdiParent = Me
        frmArtikliTrg.Show()

    End Sub

    Private Sub dev_ribbon_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dev_ribbon.Click

    End Sub

    Private Sub bb_brzi_unos_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_brzi_unos.ItemClick

        frmArtikli_BrziUnos.MdiParent = Me
        frmArtikli_BrziUnos.Show()

    End Sub

    Private Sub bb_mt_brivovik_djelatnici_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_mt_brivovik_djelatnici.ItemClick

        frmMTBrivovikPPOper.MdiParent = Me
        frmMTBrivovikPPOper.Show()

    End Sub

    Private Sub bb_adresar_evidencijski_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_adresar_evidencijski.ItemClick

        frmAdresarEvidencijski.MdiParent = Me
        frmAdresarEvidencijski.Show()

    End Sub

    Private Sub bb_adresar_dostava_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_adresar_dostava.ItemClick

        frmAdresarDostava.MdiParent = Me
        frmAdresarDostava.Show()

    End Sub

    ''' <summary>
    ''' Sales and production normatives share the single frmNormativi instance. The two handlers
    ''' differ only in the caption and in chkProizvodniNorm, so clicking the other button while the
    ''' form is open switches the mode of that open window.
    ''' </summary>
    Private Sub bb_normativi_prodajni_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_normativi_prodajni.ItemClick

        frmNormativi.Text = ml_string(2083, "Prodajni normativi")
        frmNormativi.chkProizvodniNorm.Checked = False
        frmNormativi.MdiParent = Me
        frmNormativi.Show()

    End Sub

    Private Sub bb_normativi_proizvodni_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_normativi_proizvodni.ItemClick

        frmNormativi.Text = ml_string(2082, "Proizvodni normativi")
        frmNormativi.chkProizvodniNorm.Checked = True
        frmNormativi.MdiParent = Me
        frmNormativi.Show()

    End Sub

    Private Sub bb_cjenik_kreiranje_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_cjenik_kreiranje.ItemClick

        frmCjenikUgo.MdiParent = Me
        frmCjenikUgo.Show()

    End Sub

    Private Sub bb_cjenik_kopiranje_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_cjenik_kopiranje.ItemClick

        frmKopiranjeCjenikaUgo.MdiParent = Me
        frmKopiranjeCjenikaUgo.Show()

    End Sub

    Private Sub bb_odjeli_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_odjeli.ItemClick

        frmOdjeli.MdiParent = Me
        frmOdjeli.Show()

    End Sub

    Private Sub BarButtonItem1_ItemClick_1(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_jmj.ItemClick

        frmJMJ.MdiParent = Me
        frmJMJ.Show()

    End Sub

    Private Sub bb_vrste_placanja_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_vrste_placanja.ItemClick

        frmVrstePlacanja.MdiParent = Me
        frmVrstePlacanja.Show()

    End Sub

    Private Sub bb_loyalty_definiranje_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_loyalty_definiranje.ItemClick

        frmLoyalityCard.MdiParent = Me
        frmLoyalityCard.Show()

    End Sub

    Private Sub bb_loyalty_postavke_bodovanja_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_loyalty_postavke_bodovanja.ItemClick

        frmPostavkeLoyalityBodovanja.MdiParent = Me
        frmPostavkeLoyalityBodovanja.Show()

    End Sub

    Private Sub bb_loyalty_artikli_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_loyalty_artikli.ItemClick

        frmArtikliLoyality.MdiParent = Me
        frmArtikliLoyality.Show()

    End Sub

    Private Sub bb_loyalty_kopiranje_kartica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_loyalty_kopiranje_kartica.ItemClick

        frmLoyalityKopiranje.MdiParent = Me
        frmLoyalityKopiranje.Show()

    End Sub

    Private Sub bb_pdv_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pdv.ItemClick

        frmPoreziPDV.MdiParent = Me
        frmPoreziPDV.Show()

    End Sub

    Private Sub bb_kartice_reprezentacije_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_kartice_reprezentacije.ItemClick

        frmRepkaKartice.MdiParent = Me
        frmRepkaKartice.Show()

    End Sub

    Private Sub bb_pp_grupe_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pp_grupe.ItemClick

        frmPoreziPP.MdiParent = Me
        frmPoreziPP.Show()

    End Sub

    Private Sub bb_oslobodjenja_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_pdv_oslobodjenja.ItemClick

        frmPDVOslobodjenja.MdiParent = Me
        frmPDVOslobodjenja.Show()

    End Sub

    Private Sub bb_primka_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_primka_ugo.ItemClick

        frmPrimkaUGO.MdiParent = Me
        frmPrimkaUGO.Show()

    End Sub

    Private Sub bb_devizna_primka_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_devizna_primka_ugo.ItemClick

        frmPrimkaUGO_DEV.MdiParent = Me
        frmPrimkaUGO_DEV.Show()

    End Sub

    ''' <summary>
    ''' The inbound and outbound transfer handlers share frmMedjuskladisnicaUgo. chkUlaz tells the
    ''' two apart, True for inbound and False for outbound.
    ''' </summary>
    Private Sub bb_medjuskl_u_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_medjuskl_u_ugo.ItemClick

        frmMedjuskladisnicaUgo.chkUlaz.Checked = True
        frmMedjuskladisnicaUgo.MdiParent = Me
        frmMedjuskladisnicaUgo.Text = ml_string(5904, "Ugostiteljski međuskladišni ulaz")
        frmMedjuskladisnicaUgo.Show()

    End Sub

    Private Sub bb_medjuskl_i_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_medjuskl_i_ugo.ItemClick

        frmMedjuskladisnicaUgo.chkUlaz.Checked = False
        frmMedjuskladisnicaUgo.MdiParent = Me
        frmMedjuskladisnicaUgo.Text = ml_string(5906, "Ugostiteljski međuskladišni izlaz")
        frmMedjuskladisnicaUgo.Show()

    End Sub

    Private Sub bb_povrat_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_povrat_ugo.ItemClick

        frmPovratUGO.MdiParent = Me
        frmPovratUGO.Show()

    End Sub

    Private Sub bb_otpis_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otpis_ugo.ItemClick

        frmOtpisUGO.MdiParent = Me
        frmOtpisUGO.Show()

    End Sub

    Private Sub bb_proizv_kalk_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_proizv_kalk.ItemClick

        ' chkUgo is set before Show, so the production calculation opens in its catering mode.
        frmKalkulacijaProizvodna.chkUgo.Checked = True
        frmKalkulacijaProizvodna.MdiParent = Me
        frmKalkulacijaProizvodna.Show()

    End Sub

    Private Sub bb_sastavnica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_sastavnica.ItemClick

        frmPreradaUGO.MdiParent = Me
        frmPreradaUGO.Show()

    End Sub

    Private Sub bb_zaduzenje_sankova_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_zaduzenje_sankova.ItemClick

        frmZaduzenjeSankova.MdiParent = Me
        frmZaduzenjeSankova.Show()

    End Sub

    Private Sub bb_ponuda_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_ponuda_ugo.ItemClick

        frmPonuda.MdiParent = Me
        frmPonuda.Show()

    End Sub

    ''' <summary>
    ''' If the shared form is already visible it is closed first, which disposes the default
    ''' instance so the next access creates a fresh one. Without this, controls hidden by the
    ''' delivery-note handler, such as the exemption label and combo, would stay hidden in invoice
    ''' mode.
    ''' </summary>
    Private Sub bb_vp_racun_ugo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_vp_racun_ugo.ItemClick

        If frmRacun_Virman.Visible Then
            frmRacun_Virman.Close()
        End If
        frmRacun_Virman.MdiParent = Me

        frmRacun_Virman.chkOtpremnica.Checked = False
        frmRacun_Virman.chkKonsignacija.Checked = False
        frmRacun_Virman.Text = ml_string(2996, "Veleprodajni račun")
        frmRacun_Virman.gbIzvoz.Visible = False
        frmRacun_Virman.chkDevizni.Visible = True
        frmRacun_Virman.chkTrg.Checked = False
        frmRacun_Virman.Show()

    End Sub

    ''' <summary>
    ''' The same form in delivery-note mode sets chkOtpremnica and hides the foreign-currency
    ''' checkbox and the VAT exemption controls. Closing it first gives a clean instance, as in the
    ''' invoice handler.
    ''' </summary>
    Private Sub bb_otpremnica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otpremnica.ItemClick

        If frmRacun_Virman.Visible Then
            frmRacun_Virman.Close()
        End If

        frmRacun_Virman.MdiParent = Me
        frmRacun_Virman.chkOtpremnica.Checked = True
        frmRacun_Virman.chkKonsignacija.Checked = False
        frmRacun_Virman.Text = ml_string(3000, "Otpremnica - izdatnica")
        frmRacun_Virman.chkDevizni.Visible = False
        frmRacun_Virman.gbIzvoz.Visible = False
        frmRacun_Virman.chkTrg.Checked = False
        frmRacun_Virman.lblOslobodjenje.Visible = False
        frmRacun_Virman.cboOslobodjenja.Visible = False
        frmRacun_Virman.Show()

    End Sub

    Private Sub bb_izdatnica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_izdatnica.ItemClick

        frm_izdatnica.MdiParent = Me
        frm_izdatnica.Show()

    End Sub

    Private Sub bb_primka_trg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_primka_trg.ItemClick

        ' chkKonsignacija is cleared before Show, so the goods-receipt form opens with the
        ' consignment flag off.
        frmPrimkaTrg.chkKonsignacija.Checked = False
        frmPrimkaTrg.MdiParent = Me
        frmPrimkaTrg.Show()

    End Sub

    Private Sub bb_medjuskl_u_trg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_medjuskl_u_trg.ItemClick

        frmMedjuskladisnicaTrg.MdiParent = Me
        ' As in the catering variant, chkUlaz picks inbound or outbound on one shared form.
        ' Consignment is forced off in both directions.
        frmMedjuskladisnicaTrg.chkUlaz.Checked = True
        frmMedjuskladisnicaTrg.chkKonsignacija.Checked = False
        frmMedjuskladisnicaTrg.Text = "Međuskladišni ulaz"
        frmMedjuskladisnicaTrg.Show()

    End Sub

    Private Sub bb_medjuskl_i_trg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_medjuskl_i_trg.ItemClick

        frmMedjuskladisnicaTrg.MdiParent = Me
        frmMedjuskladisnicaTrg.chkUlaz.Checked = False
        frmMedjuskladisnicaTrg.chkKonsignacija.Checked = False
        frmMedjuskladisnicaTrg.Text = "Međuskladišni izlaz"
        frmMedjuskladisnicaTrg.Show()

    End Sub

    Private Sub bb_otpis_tg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_otpis_tg.ItemClick

        frmOtpisTrg.MdiParent = Me
        frmOtpisTrg.Show()

    End Sub

    Private Sub bb_povrat_trg_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_povrat_trg.ItemClick

        frmPovratnicaTrg.chkKonsignacija.Checked = False
        frmPovratnicaTrg.MdiParent = Me
        frmPovratnicaTrg.Show()

    End Sub

    ''' <summary>
    ''' The handler is bound to Elapsed, so this is a System.Timers.Timer, and each firing starts a
    ''' new thread that runs the B2B check.
    ''' </summary>
    Private Sub Timer_b2b_Tick(sender As System.Object, e As System.EventArgs) Handles Timer_b2b.Elapsed

        Dim thrdPrintThread As New System.Threading.Thread((New System.Threading.ThreadStart(AddressOf provjeri_b2b_podatke)))
        thrdPrintThread.Start()

    End Sub
    Private Sub provjeri_b2b_podatke()

        ' Off the UI thread, the method queues itself to the UI thread with BeginInvoke and
        ' returns at once. Provjeri_B2B and the alert therefore always run on the UI thread, and
        ' the worker thread ends immediately.
        If Me.InvokeRequired Then
            'weird stuff, silly threads..
            Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf provjeri_b2b_podatke))
        Else
            ' The alert pops up only when Provjeri_B2B returns True, and it is shown again on
            ' every tick while that holds.
            If Provjeri_B2B() Then AlertControl1.Show(Me, "B2B podaci", "Postoje novi B2B dokumenti !!!", My.Resources.b2b_icon)
        End If

    End Sub

    ''' <summary>
    ''' InitializeComponent must run first, because every later step touches controls it creates.
    ''' poruka_radim is called here with False and again with True from the Shown handler.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Call poruka_radim(False, "", "")

        '--------------------------------------------------------
        'lokalizaciaj dev express controls
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
        ' Both localizers are set before any control is displayed, so the replaced texts appear
        ' from the first paint on.
        DevExpress.XtraBars.Localization.BarLocalizer.Active = New cls_dev_localizer()
        '--------------------------------------------------------


        Me.Text = "SmartOffice (Ver." & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision & ") " & "- Licenca: " & IDlicence

        ' Adds every skin registered with the DevExpress skin manager to the skin combo.
        For Each skin As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
            CType(Me.be_skin.Edit, DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items.Add(skin.SkinName)
        Next
        ' A missing or null app_skin setting makes ToString throw, and the fallback skin is used.
        ' Setting EditValue here fires be_skin_EditValueChanged, which applies the skin and writes
        ' it back to the settings.
        Try
            be_skin.EditValue = My.Settings("app_skin").ToString
        Catch ex As Exception
            be_skin.EditValue = "Office 2010 Black"
        End Try

    End Sub

    ''' <summary>
    ''' Shows the setup form modally. Any exception from it is caught and ignored, so the main form
    ''' stays open.
    ''' </summary>
    Private Sub bb_postavke_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bb_postavke.ItemClick
        Try

            frm_setup.ShowDialog()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Applies the chosen skin globally, then recomputes the background colour of every open form
    ''' through postavi_boje. The value is saved so the constructor restores it on the next start.
    ''' </summary>
    Private Sub be_skin_EditValueChanged(sender As System.Object, e As System.EventArgs) Handles be_skin.EditValueChanged

        DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = be_skin.EditValue

        Dim I As Integer
        ' Forms are visited by index over Application.OpenForms, so every form open at this moment
        ' gets the new colour, the main form included.
        For I = 0 To Application.OpenForms.Count - 1
            Dim f As Form = Application.OpenForms.Item(I)
            f.BackColor = postavi_boje(f)
        Next

        My.Settings.app_skin = be_skin.EditValue
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Shown fires once, after the first display, which pairs this True call with the False call in
    ''' the constructor.
    ''' </summary>
    Private Sub frmGlavniForm_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown

        poruka_radim(True, "", "")

    End Sub
End Class
