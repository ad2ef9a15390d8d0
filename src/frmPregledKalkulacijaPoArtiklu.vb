''' <summary>
''' Lets the user pick an article, a cost centre (MT) and a year, then lists that article's closed
''' calculations in a grid and can print them as a Crystal report. Load fills the MT combo and the
''' year. Enter or leaving txtEAN resolves the article: its ID goes into nudIDArtikla and its name
''' into lblNazivArtikla, and these controls are the state the later steps read. btnPrikazi queries
''' using nudIDArtikla, cboMT and nudGodina and binds the DataTable to dgvPregled. btnIspis hands
''' that same DataSource to the report, so it prints nothing until Prikaži has filled the grid.
''' </summary>
Public Class frmPregledKalkulacijaPoArtiklu
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so this swaps the message localizer for
        ' every DevExpress editor in the application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub


    Private Sub frmPregledKalkulacijaPoArtiklu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Rst As DataTable
        ' The UNION adds one synthetic row, MT '0' labelled as all cost centres, and UNION also
        ' removes the duplicates from selecting it once per MT row. The value 0 is what the query
        ' in btnPrikazi treats as "no MT filter".
        Rst = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT '0' as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)
        With Me.cboMT
            .DataSource = Rst
            .DisplayMember = "NazivMT"
            .ValueMember = "MT"
            ' The default MT is read from the VB registry settings; a missing or non-numeric value
            ' becomes 0 through Val, which selects all cost centres.
            .SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        End With
        nudGodina.Value = Year(Now)
    End Sub
    ''' <summary>
    ''' Reads the article from nudIDArtikla.Value, so callers set that control before calling. It
    ''' shows the name and puts an EAN in txtEAN, preferring the one marked GlavniEAN and otherwise
    ''' taking the first EAN row.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim Rst As DataTable
        Dim Rst1 As DataTable
        Try
            Rst = SelectResult("Select * From " & "Artikli" & " where ID=" & nudIDArtikla.Value, Nothing, True)
            ' If no article has this ID, Rows(0) throws and the Catch shows the error message.
            lblNazivArtikla.Text = Rst.Rows(0)("Naziv")
            Dim pogodak As Boolean = False
            Rst1 = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If Rst1.Rows.Count > 0 Then
                For I = 0 To Rst1.Rows.Count - 1
                    If Rst1.Rows(I)("GlavniEAN") = True Then
                        txtEAN.Text = Rst1.Rows(I)("EAN")
                        pogodak = True
                        Exit For
                    Else
                        pogodak = False
                    End If
                Next
                ' Reached only when no row is flagged as the main EAN, so the first row returned
                ' stands in for it.
                If pogodak = False Then txtEAN.Text = Rst1.Rows(0)("EAN")
            End If
            Rst1 = Nothing
            Rst = Nothing

            ' Sends a Tab keystroke to move focus on, as if the user had pressed Tab. When focus
            ' is in txtEAN this also raises txtEAN_LostFocus.
            SendKeys.Send(vbTab)
        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selects the whole EAN on entry, so typing replaces the old code instead of appending to
        ' it.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        Dim Rst As DataTable

        ' Enter with text looks the article up by EAN. Enter on an empty box opens the article
        ' search dialog instead.
        If e.KeyCode = Keys.Enter Then
            lblNazivArtikla.Text = ""
            If txtEAN.Text <> "" Then
                Try
                    ' Single quotes are doubled so an EAN containing an apostrophe stays inside
                    ' the SQL string literal.
                    Rst = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    If Rst.Rows.Count = 0 Then
                        Rst = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If
                    ' If several rows share this EAN, the first returned row decides the article.
                    nudIDArtikla.Value = Rst.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else    'nije upisan EAN
                With frmFindPLU
                    .nud0.Value = 9
                    .nud1.Value = 1
                    .nud2.Value = 999
                    .nud3.Value = 999
                    .nud4.Value = 999
                    .nud5.Value = 999
                End With
                ' A returned ID of 0 is treated as no selection: the method stops, and the ID box
                ' stays at 0.
                nudIDArtikla.Value = CLng(frmFindPLU.FindPLU(9, 1, 999, 0, 999, 999, 999, 0, False, 999, Nothing))
                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves an EAN that was typed and left without pressing Enter. If the EAN is not found,
    ''' nudIDArtikla keeps its previous value and the name shown is that article's.
    ''' </summary>
    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
        Dim Rst As DataTable
        If Len(txtEAN.Text) = 0 Then Exit Sub
        Try
            Rst = SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
            If Rst.Rows.Count > 0 Then nudIDArtikla.Value = Rst.Rows(0)("IDArtikla")
            ' When nudIDArtikla matches no article, Rows(0) throws and the error box is shown.
            Rst = SelectResult("Select * From " & "Artikli" & " where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = Rst.Rows(0)("Naziv")
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5008, "Greška ! (") & ex.Message & ")", MLString.ml_string(3080, "Skladišna kartica"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Rst = Nothing
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter behaves like Tab, so the user can move through the fields with the keyboard.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, nudGodina.Text)
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            ' Turns on the busy indicator, and DoEvents lets it paint before the query blocks the
            ' UI thread. It has its own Try so an indicator failure does not stop the query.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim Rst As DataTable
            ' The first half returns closed, non-cancelled calculations. The second returns closed
            ' cancelled ones, with " - STORNO" appended to the supplier. UNION ALL keeps every
            ' row, and ORDER BY mixes both halves by year and closing date. LEFT JOIN with isnull
            ' keeps rows whose supplier is missing, shown as '???'. For MT, combo value 0 gives
            ' "(0=0 or ...)", which is always true, while 5 gives "(5=0 or KalkulacijeG.MT=5)" and
            ' keeps only MT 5.
            Rst = SelectResult(" SELECT KalkulacijeG.Godina, KalkulacijeG.Broj, KalkulacijeG.DatumZaklj as Datum, isnull(Adresar.NazivTvrtke,'???') as Dobavljač, " & _
            "KalkulacijeG.VrijediOd, KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena,  KalkulacijeS.UkupniRabat_P as Rabat, " & _
            " KalkulacijeS.NC, KalkulacijeS.Marza_P as Marza, KalkulacijeS.PDV_P as PDV,  KalkulacijeS.Ambalaza, KalkulacijeS.MPC " & _
            " FROM KalkulacijeS INNER JOIN  KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID LEFT JOIN  Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " & _
            " WHERE KalkulacijeG.Godina=" & Me.nudGodina.Value & " and KalkulacijeS.IDArtikla = " & Me.nudIDArtikla.Value & _
            " and (" & Me.cboMT.SelectedValue & "=0 or KalkulacijeG.MT=" & Me.cboMT.SelectedValue & ") and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=0" & _
            " UNION ALL " & _
            " SELECT KalkulacijeG.Godina, KalkulacijeG.Broj, KalkulacijeG.DatumZaklj as Datum, isnull(Adresar.NazivTvrtke,'???') + ' - STORNO' as Dobavljač ," & _
            " KalkulacijeG.VrijediOd, KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, " & _
            " KalkulacijeS.UkupniRabat_P as Rabat,  KalkulacijeS.NC, KalkulacijeS.Marza_P as Marza, KalkulacijeS.PDV_P as PDV, " & _
            " KalkulacijeS.Ambalaza, KalkulacijeS.MPC " & _
            " FROM KalkulacijeS INNER JOIN " & _
            " KalkulacijeG ON KalkulacijeS.ID = KalkulacijeG.ID LEFT JOIN " & _
            " Adresar ON KalkulacijeG.Dobavljac = Adresar.ID " & _
            " WHERE KalkulacijeG.Godina=" & Me.nudGodina.Value & " and KalkulacijeS.IDArtikla = " & Me.nudIDArtikla.Value & _
            " and (" & Me.cboMT.SelectedValue & "=0 or KalkulacijeG.MT=" & Me.cboMT.SelectedValue & ") and KalkulacijeG.Zakljuceno=1 and KalkulacijeG.Storno=1" & _
            " ORDER BY KalkulacijeG.Godina, KalkulacijeG.DatumZaklj", Nothing, True)
            Me.dgvPregled.DataSource = Rst
            ' Scrolls to the last row, which is the latest by date given the ORDER BY.
            If Me.dgvPregled.RowCount > 1 Then Me.dgvPregled.FirstDisplayedScrollingRowIndex = Me.dgvPregled.RowCount - 1
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The busy indicator is turned off on failure as well, so it is not left showing.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5009, "Greška pri prikazu !") & vbNewLine & ex.Message, MLString.ml_string(5010, "Kalkulacije po artiklu"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub dgvPregled_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPregled.CellContentClick

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Nothing is printed until Prikaži has loaded rows into the grid.
        If Me.dgvPregled.RowCount = 0 Then Exit Sub
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try
            Dim crrpt As New rptKalkulacijePoArtiklu
            ' The report is fed the grid's bound DataTable directly, so it prints exactly the rows
            ' last shown.
            crrpt.SetDataSource(Me.dgvPregled.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = crrpt
            ' Column captions are passed as parameters through ml_string, so the printed labels
            ' follow the active language.
            crrpt.SetParameterValue("mNazivArtikla", MLString.ml_string(132, "Naziv artikla:"))


            crrpt.SetParameterValue("mGodina", MLString.ml_string(705, "Godina"))
            crrpt.SetParameterValue("mBroj", MLString.ml_string(443, "Broj"))
            crrpt.SetParameterValue("mDatum", MLString.ml_string(445, "Datum"))
            crrpt.SetParameterValue("mDobavljac", MLString.ml_string(30, "Dobavljač"))
            crrpt.SetParameterValue("mVrijediOd", MLString.ml_string(1901, "Vrijedi od"))
            crrpt.SetParameterValue("mZadnjaCijena", MLString.ml_string(1062, "Zadnja cijena"))
            crrpt.SetParameterValue("mFakCijena", MLString.ml_string(6531, "Fak.cijena"))
            crrpt.SetParameterValue("mRabat", MLString.ml_string(862, "Rabat %"))
            crrpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            crrpt.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
            crrpt.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
            crrpt.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
            crrpt.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))

            crrpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6532, "PREGLED KALKULACIJA PO ARTIKLU"))
            ' Header company details come from module-level values; the MB parameter receives
            ' mOIB.
            crrpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            crrpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            crrpt.SetParameterValue("Tel", mTelefon)
            crrpt.SetParameterValue("Fax", mFax)
            crrpt.SetParameterValue("Ziro", mZiro)
            crrpt.SetParameterValue("MB", mOIB)

            crrpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            crrpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            crrpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            crrpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            ' The footer line combines the version's major.minor.build, the machine name, the user
            ' and the current time as dd.MM.yyyy HH:mm:ss.
            crrpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
            crrpt.SetParameterValue("NazivArtikla", Me.lblNazivArtikla.Text)

            ' The shared frmCR viewer is shown maximized after all parameters are set.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception

            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5008, "Greška ! (") & ex.Message & ")", MLString.ml_string(5010, "Kalkulacije po artiklu"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        
    End Sub

End Class
