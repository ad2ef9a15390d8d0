''' <summary>
''' Looks up one article and shows its name, main EAN, latest price record, stock and active state
''' for the location chosen in cboMT. Load fills that combo from table MT and restores the stored
''' default. Pressing Enter in txtEAN either finds the article through table EAN or, when the box is
''' empty, through the frmFindPLU search form. Both paths store the ID in nudIDArtikla before
''' calling PostaviArtikl, which reads nudIDArtikla.Value for its queries rather than its ID
''' parameter, so that box must be set first.
''' </summary>
Public Class frmProvjeraTrenutnihPodatakaArtikla

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmProvjeraTrenutnihPodatakaArtikla_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim odt As DataTable
        odt = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DataSource = odt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' GetSetting falls back to "0" when nothing is stored, and Val turns any non-numeric text
        ' into 0 before the conversion to Long.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        nudIDArtikla.Value = 0
        nudStanje.Value = 0
        nudMPC.Value = 0
        lblDobavljac.Text = ""
        lblKalkulacija.Text = ""
        lblNazivArtikla.Text = ""
        lblVrijediOd.Text = ""

    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    Dim oDt As DataTable
                    ' Apostrophes are doubled so the typed code stays inside the SQL string
                    ' literal, e.g. 12'3 becomes '12''3'.
                    oDt = modSmartOffice.SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If oDt.Rows.Count = 0 Then
                        oDt = Nothing
                        modSmartOffice.Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' When several EAN rows match, only the first row's article is used.
                        nudIDArtikla.Value = oDt.Rows(0).Item("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' The empty-box path opens the search form with these preset values; FindPLU
                ' returning 0 means nothing was chosen, so the display is left as it is.
                My.Forms.frmFindPLU.nud0.Value = 9
                My.Forms.frmFindPLU.nud1.Value = 96
                My.Forms.frmFindPLU.nud2.Value = 999
                My.Forms.frmFindPLU.nud3.Value = 999
                My.Forms.frmFindPLU.nud4.Value = 999
                My.Forms.frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = My.Forms.frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)

            End If

        End If
    End Sub

    Private Sub PostaviArtikl(ID As Long)
        Dim ODt, NazivDT, GlavniEAN As DataTable
        Dim idDob As Long = 0
        Dim MPC As Decimal = 0
        Dim Stanje As Decimal = 0
        Dim Nabavna As Decimal = 0
        Dim VrijediOd As Date
        Try
            ' Rows(0) expects the article to exist; an empty result throws and ends in the catch
            ' block's error message.
            NazivDT = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' The code is appended in brackets only when it is non-empty, e.g. Naziv "X" with
            ' Sifra "12" gives "X ( 12 )".
            lblNazivArtikla.Text = NazivDT.Rows(0).Item("Naziv") & IIf(Len(NazivDT.Rows(0).Item("Sifra")) > 0, " ( " & NazivDT.Rows(0).Item("Sifra") & " )", "")
            Dim boo As Boolean = False
            GlavniEAN = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            ' Prefers the row flagged GlavniEAN and otherwise takes the first row; with no rows,
            ' txtEAN keeps what the user typed.
            If GlavniEAN.Rows.Count > 0 Then
                For Each row As DataRow In GlavniEAN.Rows
                    If row!GlavniEAN = True Then
                        txtEAN.Text = row!EAN
                        boo = True
                        Exit For
                    Else
                        boo = False
                    End If
                Next
                If boo = False Then
                    txtEAN.Text = GlavniEAN.Rows(0).Item("EAN")
                End If
            End If
            GlavniEAN = Nothing
            ODt = modSmartOffice.ZadnjaMpcTRG(cboMT.SelectedValue, Now, nudIDArtikla.Value)
            ' A Nothing result skips every price and stock field and only returns focus to the EAN
            ' box with its text selected for retyping.
            If Not IsNothing(ODt) Then
                ' A DBNull MPC means there is no price record, so all figures are zeroed and both
                ' status pictures are hidden.
                If IsDBNull(ODt.Rows(0).Item("MPC")) Then
                    lblKalkulacija.Text = MLString.ml_string(5506, "ZA ARTIKL NE POSTOJI KALKULACIJA")
                    nudMPC.Value = 0
                    nudStanje.Value = 0
                    lblDobavljac.Text = ""
                    lblVrijediOd.Text = ""
                    picAktivan.Visible = False
                    picNeaktivan.Visible = False

                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If
                MPC = ODt.Rows(0).Item("MPC")
                nudMPC.Value = MPC
                ' Only "Kalk" documents get supplier and valid-from fields, read from the
                ' KalkulacijeG header matched by location, Broj and Godina; other document types
                ' show just their number.
                If ODt.Rows(0).Item("VrstaDok") = "Kalk" Then
                    txtDobavljac.Visible = True
                    lblDobavljac.Visible = True
                    txtKalkulacijaVrijediOd.Visible = True
                    lblVrijediOd.Visible = True
                    txtZadnjaKalkulacija.Text = MLString.ml_string(2614, "Zadnja kalkulacija:")
                    NazivDT = modSmartOffice.SelectResult("Select VrijediOd,Dobavljac from KalkulacijeG where MT=" & cboMT.SelectedValue & " and Broj=" & ODt.Rows(0).Item("Broj") & " and Godina=" & ODt.Rows(0).Item("Godina"), Nothing, True)
                    ' Each Rows(0) here expects a matching header and address row; a missing row
                    ' throws and is reported by the catch block.
                    idDob = NazivDT.Rows(0).Item("Dobavljac")
                    VrijediOd = NazivDT.Rows(0).Item("VrijediOd")
                    NazivDT = modSmartOffice.SelectResult("Select NazivTvrtke from Adresar where ID=" & idDob, Nothing, True)
                    ' Shown as Broj/Godina, e.g. Broj 15 and Godina 7 give "15/7".
                    lblKalkulacija.Text = ODt.Rows(0).Item("Broj") & "/" & ODt.Rows(0).Item("Godina")
                    lblDobavljac.Text = NazivDT.Rows(0).Item("NazivTvrtke")
                    lblVrijediOd.Text = Format(VrijediOd, "dd.MM.yyyy")
                Else
                    txtDobavljac.Visible = False
                    lblDobavljac.Visible = False
                    txtKalkulacijaVrijediOd.Visible = False
                    lblVrijediOd.Visible = False
                    txtZadnjaKalkulacija.Text = MLString.ml_string(5507, "Zadnji zapisnik:")
                    lblKalkulacija.Text = ODt.Rows(0).Item("Broj") & "/" & ODt.Rows(0).Item("Godina")


                End If
                ' Exactly one of the two pictures ends up visible, depending on the Aktivan flag.
                NazivDT = modSmartOffice.SelectResult("Select Aktivan from Artikli where ID=" & nudIDArtikla.Value, Nothing, True)

                If NazivDT.Rows(0).Item("Aktivan") = True Then
                    picAktivan.Visible = True
                    picNeaktivan.Visible = False
                Else
                    picAktivan.Visible = False
                    picNeaktivan.Visible = True
                End If
                ' Stock is taken for the selected location as of the current moment.
                Stanje = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Now, nudIDArtikla.Value)
                nudStanje.Value = Stanje

            Else
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub

            End If
        Catch ex As Exception
            modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Chr(9) is a Tab, so Enter in the combo moves focus to the next control.
            SendKeys.Send(Chr(9))

        End If
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared DevExpress setting, so assigning it affects every
        ' DevExpress editor in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

End Class
