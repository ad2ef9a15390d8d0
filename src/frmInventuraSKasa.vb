' Displays the items read in for the document kind held in RTVrstaDokumenta, labelled for that
' kind and for the location chosen on the calling document form. Load sets the title and copies
' the location text from that form's combo. Only the InventuraSBrivovik case shows the register
' and list controls and fills the register combo from the Brivovik table. Load and every
' activation both call btnPrikazi_Click, so the listing is rebuilt whenever the form regains
' focus. Any exception from those calls is discarded.
Partial Public Class frmInventuraSKasa
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

#Region "Aktivacija forme"

    ''' <summary>
    ''' This handler fires on each activation, including the first showing right after Load, so
    ''' btnPrikazi_Click runs again then. An empty Catch keeps a failure from reaching the user.
    ''' </summary>
    Private Sub frmInventuraSKasa_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        Try
            Call btnPrikazi_Click(sender, e)
        Catch
        End Try
    End Sub

#End Region

    Private Sub frmInventuraSKasa_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Each case reads the location from a different form, which must already be loaded and
        ' holding a selection. A kind that matches no case leaves the title and control visibility
        ' as designed.
        Select Case RTVrstaDokumenta
            Case RTDokument.Inventura
                Me.Text = MLString.ml_string(4063, "INVENTURA - Artikli učitani sa RT-a")
                lblMT.Text = frmInventuraUnos.cboMT.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.InventuraUskladjenje
                Me.Text = MLString.ml_string(4064, "INVENTURA USKLAĐENJE - Artikli učitani sa RT-a")
                lblMT.Text = frmInventuraUskladjenjeUGO.cboMT.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.Primka
                Me.Text = MLString.ml_string(4065, "PRIMKA - Artikli učitani sa RT-a")
                lblMT.Text = frmPrimkaTrg.cboMT.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.MedjuskladisnicaUlaz
                Me.Text = MLString.ml_string(4066, "MEĐUSKLADIŠNICA ULAZ - Artikli učitani sa RT-a")
                ' An incoming transfer takes the location from cboDopremno, while the outgoing
                ' case below uses cboOtpremno on the same form.
                lblMT.Text = frmMedjuskladisnicaTrg.cboDopremno.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.MedjuskladisnicaIzlaz
                Me.Text = MLString.ml_string(4067, "MEĐUSKLADIŠNICA IZLAZ - Artikli učitani sa RT-a")
                lblMT.Text = frmMedjuskladisnicaTrg.cboOtpremno.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.Povratnica
                Me.Text = MLString.ml_string(4068, "POVRAT - Artikli učitani sa RT-a")
                lblMT.Text = frmPovratnicaTrg.cboMT.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.Otpis
                Me.Text = MLString.ml_string(4069, "OTPIS - Artikli učitani sa RT-a")
                lblMT.Text = frmOtpisTrg.cboMT.Text
                cboKasa.Visible = False
                cboLista.Visible = False
                lblBrivovik.Visible = False
                lblListe.Visible = False
                btnDodajNaknadno.Visible = False
            Case RTDokument.InventuraSBrivovik
                Me.Text = MLString.ml_string(4070, "INVENTURA S BRIVOVIK - Artikli učitani sa brivovik")
                ' lblInvTRG decides the source form: text "1" selects frmInventuraUnos, and any
                ' other text selects frmInventuraUnosUGO. The query below makes the same choice.
                If lblInvTRG.Text = "1" Then
                    lblMT.Text = frmInventuraUnos.cboMT.Text
                Else
                    lblMT.Text = frmInventuraUnosUGO.cboMT.Text
                End If

                cboKasa.Visible = True
                cboLista.Visible = True
                lblBrivovik.Visible = True
                lblListe.Visible = True
                btnDodajNaknadno.Visible = True
                Try
                    ' The UNION adds an "all registers" row with BrBrivovik 0, and ordering by BrBrivovik
                    ' lists it ahead of registers with positive numbers. That row is selected from
                    ' Brivovik as well, so a location with no registers gets no "all" entry either.
                    ' UNION also collapses its per-register copies into one row.
                    cboKasa.DataSource = SelectResult("Select MT, BrBrivovik, NazivBrivovik from Brivovik where MT = " & _
                                                       IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboMT.SelectedValue, frmInventuraUnosUGO.cboMT.SelectedValue) & _
                                               " UNION SELECT 0 as MT, 0 as BrBrivovik, 'SVA NAPLATNA MJESTA - BRIVOVIK' as NazivBrivovik from Brivovik where MT = " & _
                                                       IIf(lblInvTRG.Text = "1", frmInventuraUnos.cboMT.SelectedValue, frmInventuraUnosUGO.cboMT.SelectedValue) & _
                                                       " order by BrBrivovik", Nothing, True)
                    ' The name is shown, but SelectedValue is BrBrivovik, so the all-registers
                    ' entry yields 0.
                    cboKasa.DisplayMember = "NazivBrivovik"
                    cboKasa.ValueMember = "BrBrivovik"
                Catch ex As Exception
                End Try
                ' The handler is called directly so the register selected first is handled before
                ' the listing at the end of Load. It also runs when filling the combo failed and
                ' the error was swallowed.
                Call cboKasa_SelectedIndexChanged(sender, e)
        End Select

        ' This runs for every document kind, not only the register case, and any error it throws
        ' is ignored.
        Try
            Call btnPrikazi_Click(sender, e)
        Catch ex As Exception
        End Try
    End Sub

End Class
