' Builds a per-article sales summary for a date range, shows it in dgvPregledRUC and prints it
' through a Crystal report in frmCR. The summary can be narrowed to chosen MT keys, one article or
' a list of articles, and an article kind. The article choice flows from txtEAN or the FindPLU
' dialog into lblPLU, and the MT choice flows from cboMT or the FindMT dialog into lblMT.
' btnPrikazi reads both labels to compose the SQL, computes margin columns for each row and binds
' the table. btnIspis must run after btnPrikazi: it prints the bound table, or, once mHeaderClick
' is set, a copy rebuilt from the grid rows.
Imports DevExpress.XtraEditors
Public Class frmPregledOstvareneRUC
    ''' <summary>
    ''' A grid column-header click sets this flag and each btnPrikazi run clears it. btnIspis reads
    ''' it to choose between printing the bound DataTable with rptPregledRUC and rebuilding rows
    ''' from the grid for rptPregledRUC2.
    ''' </summary>
    Private mHeaderClick As Boolean = False

    ''' <summary>
    ''' InitializeComponent runs first so the controls exist before the form is passed to
    ''' mod_style.postavi_boje, whose return value becomes the back color. Localizer.Active is a
    ''' static DevExpress setting, so assigning MsgBoxLocalizer here changes the localizer for every
    ''' DevExpress editor in the process, not only for this form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPregledOstvareneRUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dtMT As DataTable

        ' The two literal rows are selected once for every MT row, and UNION collapses the repeats
        ' to one row each. Ordering by MT puts -1 first and 0 second, ahead of any positive key.
        ' If the MT table has no rows at all, the literal rows disappear too, because they are
        ' selected from MT. cboMT_SelectedIndexChanged treats -1 as no MT filter and 0 as opening
        ' the MT picker.
        dtMT = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dtMT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The default range is the whole current month: day 1 here, and DaysInMonth for the last
        ' day, e.g. 30 for a 30-day month. btnPrikazi later extends the end bound to 23:59:59 of
        ' that day so sales on the last day are included.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>
    ''' Selecting the whole text means a new scan or typed code replaces the previous one instead of
    ''' being appended to it.
    ''' </summary>
    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' Only the Enter key is handled. If the box has text, that text is looked up as an exact EAN;
    ''' if the box is empty, the FindPLU dialog opens instead. Either way the chosen article ID ends
    ''' up in lblPLU, which btnPrikazi reads as a comma-separated list of article IDs, with "0"
    ''' meaning no article filter.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        Dim PrvaCifraUPLU As Integer
        Dim DrugaCifra As Integer
        Dim TrecaCifra As Integer
        Dim CetvrtaCifra As Integer
        Dim PetaCifra As Integer
        Dim SestaCifra As Integer
        Dim SedmaCifra As Integer
        Dim OsmaCifra As Integer
        Dim DevetaCifra As Integer
        ' 999 is passed to FindPLU in every slot that the chosen article kind leaves unset, and
        ' PythonGreska keeps that value for the last argument.
        Dim PythonGreska As Integer = 999

        If e.KeyCode = Keys.Enter Then
            ' The name is cleared up front, so a failed lookup does not leave the previous
            ' article's name showing.
            lblNazivArtikla.Text = ""

            If Not txtEAN.Text = "" Then

                'ovo je samo ako je stisnut enter

                Try
                    ' Single quotes are doubled so that a quote inside the typed text stays part
                    ' of the string literal. When several rows share the EAN, only the first
                    ' returned row is used.
                    Dim dt As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' When the EAN is not found, a message is shown and both nudIDArtikla and
                    ' lblPLU keep their earlier values. A later btnPrikazi run still filters by
                    ' the previously chosen article.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' nudIDArtikla is set before PostaviArtikl is called because that method
                        ' reads the control for its queries. PostaviArtikl may also overwrite
                        ' txtEAN with the article's main EAN.
                        nudIDArtikla.Value = dt.Rows(0)("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                        lblPLU.Text = nudIDArtikla.Value
                    End If

                Catch ex As Exception
                    ' Database failures here are shown with the error prefix, and lblPLU is not
                    ' updated.
                    Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                ' All nine slots are reset to 999 first, so each branch below only sets the slots
                ' it uses. For rbTrgovacki only the first two slots change.
                PrvaCifraUPLU = 999
                DrugaCifra = 999
                TrecaCifra = 999
                CetvrtaCifra = 999
                PetaCifra = 999
                SestaCifra = 999
                SedmaCifra = 999
                OsmaCifra = 999
                DevetaCifra = 999
                ' The arguments depend on the article-kind radio. The final Else branch, reached
                ' when neither rbTrgovacki nor rbUgostiteljski is checked, passes the
                ' rbUgostiteljski values followed by the rbTrgovacki values in slots seven and
                ' eight.
                If rbTrgovacki.Checked = True Then
                    PrvaCifraUPLU = 9
                    DrugaCifra = 96

                ElseIf rbUgostiteljski.Checked = True Then
                    PrvaCifraUPLU = 0
                    DrugaCifra = 1
                    TrecaCifra = 2
                    CetvrtaCifra = 3
                    PetaCifra = 4
                    SestaCifra = 5
                Else
                    PrvaCifraUPLU = 0
                    DrugaCifra = 1
                    TrecaCifra = 2
                    CetvrtaCifra = 3
                    PetaCifra = 4
                    SestaCifra = 5
                    SedmaCifra = 9
                    OsmaCifra = 96
                End If

                ' The fourth FindPLU argument is always 0. The result is written straight into
                ' lblPLU and may be a comma-separated ID list, a single ID, or "" when nothing was
                ' chosen.
                lblPLU.Text = frmFindPLU1.FindPLU(PrvaCifraUPLU, DrugaCifra, TrecaCifra, 0, CetvrtaCifra, PetaCifra, SestaCifra, SedmaCifra, OsmaCifra, DevetaCifra, PythonGreska)
                Dim PLUNiz(0) As String
                PLUNiz = Split(lblPLU.Text, ",")
                ' A list of more than one ID, e.g. "12,15,40", stays in lblPLU for btnPrikazi to
                ' turn into an OR condition. In that case nudIDArtikla is not changed and no
                ' single article is loaded.
                If PLUNiz.Count > 1 Then
                    lblNazivArtikla.Text = "GRUPA ARTIKALA"
                    SendKeys.Send(vbTab)
                    If nudIDArtikla.Value = 0 Then Exit Sub
                Else
                    ' An empty result leaves lblPLU as "". btnPrikazi then applies no article
                    ' filter, even though po_Artiklu stays 2, because uvjet_Artikl stays empty.
                    If lblPLU.Text = "" Then
                        Exit Sub
                    Else
                        ' Assigning the string converts it to the control's numeric value. A
                        ' single ID of 0 stops here, before any article is loaded.
                        nudIDArtikla.Value = lblPLU.Text
                        If nudIDArtikla.Value = 0 Then Exit Sub
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Loads the article's name into lblNazivArtikla and its preferred EAN into txtEAN. Both
    ''' queries use nudIDArtikla.Value, and every caller sets that control to the same value it
    ''' passes as ID. If no Artikli row matches, Rows(0) throws and the Catch shows the message,
    ''' leaving the name label unchanged.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try
            Dim ba As DataTable = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            lblNazivArtikla.Text = ba.Rows(0)("Naziv")

            ' ee records whether a row flagged GlavniEAN was found. The loop stops at the first
            ' such row, so when several rows are flagged, the earliest one returned wins.
            Dim ee As Boolean = False
            Dim ea As DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If ea.Rows.Count > 0 Then
                For g As Integer = 0 To ea.Rows.Count - 1
                    If ea.Rows(g)("GlavniEAN") = True Then
                        txtEAN.Text = ea.Rows(g)("EAN")
                        ee = True
                        Exit For
                    Else
                        ee = False
                    End If
                Next
                ' With no flagged row, the first row is used. For example, rows A (False) and B
                ' (True) give B, while rows A (False) and C (False) give A.
                If Not ee Then
                    txtEAN.Text = ea.Rows(0)("EAN")
                End If
                ' Tab is sent only when the article has at least one EAN row, which moves focus to
                ' the next control.
                SendKeys.Send(vbTab)
            End If
            ea = Nothing

        Catch ex As Exception
            Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try


    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    ''' <summary>
    ''' Checking the box replaces the article choice with "all": lblPLU "0" makes btnPrikazi drop
    ''' the article filter and zero po_Artiklu. Unchecking also resets lblPLU to "0" and clears the
    ''' name, so an article must be picked again. Both branches empty txtEAN.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
            txtEAN.Clear()
            lblNazivArtikla.Text = MLString.ml_string(5024, "ODABRANI SU SVI ARTIKLI")
            lblPLU.Text = "0"

        Else
            txtEAN.Enabled = True
            txtEAN.Clear()
            lblNazivArtikla.Text = ""
            lblPLU.Text = "0"
            txtEAN.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Composes one of sixteen SQL texts (eight filter combinations, each with or without grouping
    ''' by MT), runs the chosen one, and builds the grid table row by row. Each row gets its
    ''' department and MT names and the derived margin columns. Any failure after the busy indicator
    ''' appears hides the indicator and shows the error message.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' The flag is reset so btnIspis prints this fresh table until the next header click.
        mHeaderClick = False

        Dim upit As String = ""
        ' The three flags are distinct bit values, so their sum from 0 to 7 identifies which
        ' filters apply. For example, a chosen MT, all articles and rbUgostiteljski give 1 + 0 + 4
        ' = 5.
        Dim po_Mjestu_Troška As Integer = 1
        Dim po_Artiklu As Integer = 2
        Dim po_VrstiArtikla As Integer = 4

        ' The MT flag follows the combo value, while the MT condition text built below follows
        ' lblMT. With the group entry 0 and an empty picker result, lblMT is "0": the flag stays
        ' 1, but uvjet_MT is empty and no MT filter is applied.
        If cboMT.SelectedValue = -1 Then
            po_Mjestu_Troška = 0
        End If

        ' The value "0" comes from chkSviArtikli or from the initial state. The article condition
        ' below also checks for it.
        If lblPLU.Text = "0" Then
            po_Artiklu = 0
        End If

        If rbSvi.Checked Then
            po_VrstiArtikla = 0
        End If

        ' Errors from showing the indicator are ignored so the query still runs. DoEvents lets the
        ' form repaint before the blocking database work starts.
        Try
            poruka_radim(False, "", "")

            Application.DoEvents()

        Catch ex As Exception

        End Try
        Try
            Dim NazivMT As String = ""
            Dim uvjet_MT As String = ""
            Dim MT_NIZ(0) As String
            ' For example, lblMT "3,7" produces " and ( MPRGlava.MT = 3 or MPRGlava.MT = 7 ) " and
            ' a comma-joined name list. Each key is also looked up among active MT rows. A key
            ' that is missing or inactive there leaves ALL_MT empty, Rows(0) throws, and the outer
            ' Catch reports the error.
            MT_NIZ = Split(lblMT.Text, ",")
            If MT_NIZ.Count > 0 And Not lblMT.Text = "0" Then
                uvjet_MT = " and ("
                For I As Integer = 0 To MT_NIZ.Count - 1
                    uvjet_MT = uvjet_MT & " MPRGlava.MT = " & MT_NIZ(I)
                    Dim ALL_MT As DataTable = SelectResult("Select NazivMT from MT where Aktivan=1 and MT=" & MT_NIZ(I), Nothing, True)
                    If I = MT_NIZ.Count - 1 Then
                        uvjet_MT = uvjet_MT & " ) "
                        NazivMT = NazivMT & ALL_MT.Rows(0)("NazivMT")
                    Else
                        uvjet_MT = uvjet_MT & " or"
                        NazivMT = NazivMT & ALL_MT.Rows(0)("NazivMT") & ","
                    End If
                Next
            Else
                uvjet_MT = ""
                NazivMT = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            End If

            ' This label also feeds the MT parameter of both reports in btnIspis.
            lblMTNaziv.Text = NazivMT

            Dim uvjet_Artikl As String = ""

            Dim Artikl_NIZ(0) As String
            ' Same pattern as the MT condition: "12,15" becomes " and ( MPRStavke.IDArtikla = 12
            ' or MPRStavke.IDArtikla = 15 ) ". Both "0" and "" produce no condition.
            Artikl_NIZ = Split(lblPLU.Text, ",")
            If Artikl_NIZ.Count > 0 And Not lblPLU.Text = "0" And Not lblPLU.Text = "" Then
                uvjet_Artikl = " and ("
                For I As Integer = 0 To Artikl_NIZ.Count - 1
                    uvjet_Artikl = uvjet_Artikl & " MPRStavke.IDArtikla = " & Artikl_NIZ(I)
                    If I = Artikl_NIZ.Count - 1 Then
                        uvjet_Artikl = uvjet_Artikl & " ) "
                    Else
                        uvjet_Artikl = uvjet_Artikl & " or"

                    End If
                Next
            Else
                uvjet_Artikl = ""
            End If

            ' When grouping is checked, MT appears in the select and the group by, giving one row
            ' per article per MT. Otherwise the select fixes MT to 0 and groups only by article,
            ' so amounts from all MT keys are added together.
            If chkGrupirajPoMT.Checked Then
                Select Case po_Mjestu_Troška + po_Artiklu + po_VrstiArtikla
                    ' The shared WHERE clause joins mprglava to mprstavke, mprplacanja and
                    ' mprporezi by id, matches items to tax rows by brstavke, and matches payments
                    ' to vrstePlacanja. It keeps vrstaPoreza 0, excludes payment kinds 2 and 4,
                    ' and limits Datum to the range from the start of DatumOd to 23:59:59 of
                    ' DatumDo. NC is summed as Kolicina*NC and Netto as Osnovica. Case 0 has no
                    ' filters, but joining mt with aktivan=1 keeps only active MT keys.
                    Case 0
                        upit = "select MPRGlava.MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and mt.aktivan=1 and MPRGlava.MT=MT.MT " & _
                        "group by MPRGlava.MT, IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    ' Case 1 restricts MT keys through uvjet_MT. The mt table is not joined here,
                    ' so there is no aktivan check.
                    Case 1
                        upit = "select MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & _
                        " group by MT, IDArtikla, NazivArtikla" & _
                        " order by NazivArtikla"
                    ' Case 2 uses the article condition plus the active-MT join. uvjet_Artikl
                    ' starts with " and" and ends with a space, so it can sit directly before
                    ' "group by".
                    Case 2
                        upit = "select MPRGlava.MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and mt.aktivan=1 and MPRGlava.MT=MT.MT " & _
                         uvjet_Artikl & _
                        "group by MPRGlava.MT, IDArtikla, NazivArtikla" & _
                        " order by NazivArtikla"
                    ' Case 3 applies both the MT and the article conditions, without the mt join.
                    Case 3
                        upit = "select MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & " " & _
                         uvjet_Artikl & _
                             "group by MT, IDArtikla, NazivArtikla" & _
                             " order by NazivArtikla"
                    ' Case 4 filters only by article kind: MprStavke.Vrsta must be 0 when
                    ' rbUgostiteljski is checked and 9 otherwise. Here "otherwise" means
                    ' rbTrgovacki, since rbSvi would have cleared this flag.
                    Case 4
                        upit = "select MPRGlava.MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        "and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        "group by MPRGlava.MT, IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    ' Case 5 combines the article kind with the MT key list.
                    Case 5
                        upit = "select MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        uvjet_MT & " " & _
                       "group by MT, IDArtikla, NazivArtikla " & _
                       "order by NazivArtikla"
                    ' Case 6 combines the article kind with the article list, using the active-MT
                    ' join.
                    Case 6
                        upit = "select MPRGlava.MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        uvjet_Artikl & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        "group by MPRGlava.MT, IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    ' Case 7 applies all three conditions: MT keys, article list and article kind.
                    Case 7
                        upit = "select MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & " " & _
                        uvjet_Artikl & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                         "group by MT, IDArtikla, NazivArtikla " & _
                         "order by NazivArtikla"
                End Select
            Else
                ' These are the same eight combinations with the same conditions as above, but the
                ' select is "0 as MT" and grouping uses only IDArtikla and NazivArtikla.
                Select Case po_Mjestu_Troška + po_Artiklu + po_VrstiArtikla
                    Case 0
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        "group by IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    Case 1
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & _
                        " group by IDArtikla, NazivArtikla" & _
                        " order by NazivArtikla"
                    Case 2
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        uvjet_Artikl & _
                        "group by IDArtikla, NazivArtikla" & _
                        " order by NazivArtikla"
                    Case 3
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & " " & _
                         uvjet_Artikl & _
                             "group by IDArtikla, NazivArtikla" & _
                             " order by NazivArtikla"
                    Case 4
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        "and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        "group by IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    Case 5
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        uvjet_MT & " " & _
                       "group by IDArtikla, NazivArtikla " & _
                       "order by NazivArtikla"
                    Case 6
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja, mt " & _
                        "where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_Artikl & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                        "and MT.Aktivan=1 and MPRGlava.MT=MT.MT " & _
                        "group by IDArtikla, NazivArtikla " & _
                        "order by NazivArtikla"
                    Case 7
                        upit = "select 0 as MT, IDArtikla, NazivArtikla, " & _
                        "sum(MprStavke.Iznos) as Iznos, " & _
                        "sum(Kolicina) as Kolicina, " & _
                        "sum(Kolicina*NC) as NC, " & _
                        "sum(Osnovica) as Netto " & _
                        "from mprglava, mprstavke, mprplacanja, mprporezi, vrstePlacanja " & _
                        " where(mprglava.id = mprstavke.id) and mprglava.id=mprplacanja.id and mprglava.id=mprporezi.id and mprstavke.brstavke=mprporezi.brstavke and mprplacanja.idplacanja=vrstePlacanja.Id and mprporezi.vrstaPoreza=0 and vrstePlacanja.Vrsta<>2 and vrstePlacanja.Vrsta<>4 and MprGlava.Datum Between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        uvjet_MT & " " & _
                        uvjet_Artikl & _
                        "and MprStavke.Vrsta=" & IIf(rbUgostiteljski.Checked, 0, 9) & " " & _
                         "group by IDArtikla, NazivArtikla " & _
                         "order by NazivArtikla"

                End Select
            End If

            ' Each result row carries MT, IDArtikla, NazivArtikla, Iznos, Kolicina, NC and Netto.
            ' Any of the sums can come back as DBNull, which the checks below handle.
            Dim RUC As DataTable = SelectResult(upit, Nothing, True)



            Dim RUCOdjel As DataTable = Nothing
            ' This column set mirrors the one built in btnIspis for the header-click path, so
            ' names and types need to stay identical in both places.
            Dim dt As New DataTable
            Dim clh As DataColumn = New System.Data.DataColumn("IDOdjela", GetType(System.Int64))
            Dim cld As DataColumn = New System.Data.DataColumn("NazivOdjela", GetType(System.String))
            Dim c1 As DataColumn = New System.Data.DataColumn("IDArtikla", GetType(System.Int64))
            Dim c2 As DataColumn = New System.Data.DataColumn("NazivArtikla", GetType(System.String))
            Dim c5 As DataColumn = New System.Data.DataColumn("Iznos", GetType(System.Decimal))
            Dim c6 As DataColumn = New System.Data.DataColumn("Kolicina", GetType(System.Decimal))
            Dim c7 As DataColumn = New System.Data.DataColumn("NC", GetType(System.Decimal))
            Dim c7a As DataColumn = New System.Data.DataColumn("Netto", GetType(System.Decimal))
            Dim c8 As DataColumn = New System.Data.DataColumn("RUC", GetType(System.Decimal))
            Dim c9 As DataColumn = New System.Data.DataColumn("Marza", GetType(System.Decimal))
            Dim c9a As DataColumn = New System.Data.DataColumn("FoodCost", GetType(System.Decimal))
            Dim c10 As DataColumn = New System.Data.DataColumn("ProsProdaja", GetType(System.Decimal))
            Dim c11 As DataColumn = New System.Data.DataColumn("MT", GetType(System.Int32))
            Dim c12 As DataColumn = New System.Data.DataColumn("NazivMT", GetType(System.String))
            Dim c13 As DataColumn = New System.Data.DataColumn("Marza1", GetType(System.Decimal))

            dt.Columns.Add(clh)
            dt.Columns.Add(cld)
            dt.Columns.Add(c1)
            dt.Columns.Add(c2)
            dt.Columns.Add(c5)
            dt.Columns.Add(c6)
            dt.Columns.Add(c7)
            dt.Columns.Add(c7a)
            dt.Columns.Add(c8)
            dt.Columns.Add(c9)
            dt.Columns.Add(c9a)
            dt.Columns.Add(c10)
            dt.Columns.Add(c11)
            dt.Columns.Add(c12)
            dt.Columns.Add(c13)

            Dim mtNaziv As String = ""
            Dim NazivMTStavke As String = ""

            ' Two extra queries run for every result row: the article's Odjeli row and the MT
            ' name. In the ungrouped branch the MT key is 0, so the name is blank unless the MT
            ' table holds a row with that key.
            For i As Integer = 0 To RUC.Rows.Count - 1
                mtNaziv = ""
                ' This local carries Odjeli.ID into the IDOdjela column. An article without a
                ' matching Odjeli row gets 0 and an empty department name.
                Dim MT As Long = 0
                RUCOdjel = SelectResult("Select Odjeli.Naziv, Odjeli.ID from Odjeli inner join Artikli on Odjeli.ID=Artikli.Odjel where Artikli.ID=" & RUC.Rows(i)("IDArtikla"), Nothing, True)
                If RUCOdjel.Rows.Count > 0 Then
                    mtNaziv = RUCOdjel.Rows(0)("Naziv")
                    MT = RUCOdjel.Rows(0)("ID")
                End If
                RUCOdjel = SelectResult("Select NazivMT from MT where MT=" & RUC.Rows(i)("MT"), Nothing, True)
                If RUCOdjel.Rows.Count = 0 Then
                    NazivMTStavke = ""
                Else
                    NazivMTStavke = RUCOdjel.Rows(0)("NazivMT")
                End If

                Dim row As DataRow = dt.NewRow

                row("IDOdjela") = MT
                row("NazivOdjela") = mtNaziv
                row("IDArtikla") = RUC.Rows(i)("IDArtikla")
                row("NazivArtikla") = RUC.Rows(i)("NazivArtikla")
                row("Iznos") = RUC.Rows(i)("Iznos")
                row("Kolicina") = RUC.Rows(i)("Kolicina")
                row("NC") = RUC.Rows(i)("NC")
                row("Netto") = RUC.Rows(i)("Netto")
                ' RUC is Netto minus NC, and it is left DBNull when either value is missing. For
                ' example, Netto 150 and NC 100 give RUC 50.
                If Not IsDBNull(RUC.Rows(i)("Netto")) AndAlso Not IsDBNull(RUC.Rows(i)("NC")) Then row("RUC") = RUC.Rows(i)("Netto") - RUC.Rows(i)("NC")
                ' Marza is the markup on NC: (150 / 100 - 1) * 100 = 50. A missing or zero Netto
                ' or NC yields 0 instead of a division.
                If IsDBNull(RUC.Rows(i)("Netto")) OrElse IsDBNull(RUC.Rows(i)("NC")) OrElse RUC.Rows(i)("Netto") = 0 OrElse RUC.Rows(i)("NC") = 0 Then
                    row("Marza") = 0
                Else
                    row("Marza") = ((RUC.Rows(i)("Netto") / RUC.Rows(i)("NC")) - 1) * 100
                End If

                ' Marza1 is the share of Netto left after NC: 100 - (100 / 150 * 100) = 33.33 for
                ' the same numbers.
                If IsDBNull(RUC.Rows(i)("NC")) OrElse IsDBNull(RUC.Rows(i)("Netto")) OrElse RUC.Rows(i)("NC") = 0 OrElse RUC.Rows(i)("Netto") = 0 Then
                    row("Marza1") = 0
                Else
                    row("Marza1") = 100 - ((RUC.Rows(i)("NC") / RUC.Rows(i)("Netto")) * 100)
                End If

                ' FoodCost is NC as a percentage of Netto: 100 / 150 * 100 = 66.67. Whenever both
                ' are computed, Marza1 + FoodCost = 100.
                If IsDBNull(RUC.Rows(i)("NC")) OrElse IsDBNull(RUC.Rows(i)("Netto")) OrElse RUC.Rows(i)("NC") = 0 OrElse RUC.Rows(i)("Netto") = 0 Then
                    row("FoodCost") = 0
                Else
                    row("FoodCost") = (RUC.Rows(i)("NC") / RUC.Rows(i)("Netto")) * 100

                End If

                ' ProsProdaja is Iznos per unit, e.g. Iznos 180 over Kolicina 12 gives 15. It is 0
                ' when either value is missing or zero.
                If IsDBNull(RUC.Rows(i)("Iznos")) Or IsDBNull(RUC.Rows(i)("Kolicina")) Or RUC.Rows(i)("Iznos") = 0 Or RUC.Rows(i)("Kolicina") = 0 Then
                    row("ProsProdaja") = 0
                Else
                    row("ProsProdaja") = (RUC.Rows(i)("Iznos") / RUC.Rows(i)("Kolicina"))
                End If
                ' This is the real MT key in grouped mode and 0 otherwise.
                row("MT") = RUC.Rows(i)("MT")
                row("NazivMT") = NazivMTStavke
                dt.Rows.Add(row)
            Next
            RUCOdjel = Nothing
            RUC = Nothing

            ' Binding replaces the previous result. btnIspis later prints through this DataSource.
            dgvPregledRUC.DataSource = dt

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the last result. Without a header click since the last btnPrikazi run, the bound
    ''' DataTable goes straight to rptPregledRUC. After a click, rows are copied from dgvPregledRUC
    ''' in its current row order into a new table for rptPregledRUC2. Both paths fill the same
    ''' captions, company fields and period parameters, then show frmCR maximised.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception

        End Try
        ' This path requires btnPrikazi to have bound a table, since it hands
        ' dgvPregledRUC.DataSource to the report unchanged.
        If mHeaderClick = False Then
            Try
                Dim Vrsta_artikla As String
                Dim rpt As New rptPregledRUC
                ' The article-kind caption follows the radio buttons as they are now, which may
                ' differ from the ones in effect when the data was loaded.
                If rbUgostiteljski.Checked Then
                    Vrsta_artikla = MLString.ml_string(5048, "SAMO UGOSTITELJSKI ARTIKLI (reprezentacija nije uključena)")
                ElseIf rbTrgovacki.Checked Then
                    Vrsta_artikla = MLString.ml_string(5049, "SAMO TRGOVAČKI ARTIKLI (reprezentacija nije uključena)")
                Else
                    Vrsta_artikla = MLString.ml_string(5050, "SVE VRSTE ARTIKALA (reprezentacija nije uključena)")

                End If

                rpt.SetDataSource(dgvPregledRUC.DataSource)
                frmCR.CrystalReportViewer1.ReportSource = rpt
                rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                rpt.SetParameterValue("mNeto", MLString.ml_string(1650, "Neto"))
                rpt.SetParameterValue("mRUC", MLString.ml_string(2117, "RUC"))
                rpt.SetParameterValue("mMarza", MLString.ml_string(2524, "Marža (%)"))
                rpt.SetParameterValue("mMarza2", MLString.ml_string(6556, "Marža 1 (%)"))
                rpt.SetParameterValue("mUdioNabave", MLString.ml_string(6557, "Udio nabave (%)"))
                rpt.SetParameterValue("mProsProdaja", MLString.ml_string(6558, "Pros.prodaja"))
                rpt.SetParameterValue("mProsjecnaVrijednost", MLString.ml_string(6559, "PROSJEČNA VRIJEDNOST:"))
                rpt.SetParameterValue("mUkupnaVrijednost", MLString.ml_string(6560, "UKUPNA VRIJEDNOST:"))
                rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6561, "PREGLED OSTVARENE RAZLIKE U CIJENI"))

                ' The company header fields come from the m-prefixed variables; the MB parameter
                ' receives mOIB.
                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                rpt.SetParameterValue("Ziro", mZiro)
                rpt.SetParameterValue("MB", mOIB)
                rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rpt.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                rpt.SetParameterValue("MT", lblMTNaziv.Text)

                ' rptInfo joins a caption, the version as Major.Minor.Build, the machine name, the
                ' user name and the current time as dd.MM.yyyy HH:mm:ss, separated by ", ".
                rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))
                rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
                rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
                rpt.SetParameterValue("VrstaArtikla", Vrsta_artikla)

                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
                poruka_radim(True, "", "")

            Catch ex As Exception
                ' On failure the indicator is hidden and the error is shown.
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        Else
            ' The header-click path builds a fresh table with the same columns as btnPrikazi and
            ' fills it from the grid, so the printed rows follow the grid's current row order.
            Dim RUC As New DataTable()

            Try

                Dim clh As DataColumn = New System.Data.DataColumn("IDOdjela", GetType(System.Int64))
                Dim cld As DataColumn = New System.Data.DataColumn("NazivOdjela", GetType(System.String))
                Dim c1 As DataColumn = New System.Data.DataColumn("IDArtikla", GetType(System.Int64))
                Dim c2 As DataColumn = New System.Data.DataColumn("NazivArtikla", GetType(System.String))
                Dim c5 As DataColumn = New System.Data.DataColumn("Iznos", GetType(System.Decimal))
                Dim c6 As DataColumn = New System.Data.DataColumn("Kolicina", GetType(System.Decimal))
                Dim c7 As DataColumn = New System.Data.DataColumn("NC", GetType(System.Decimal))
                Dim c7a As DataColumn = New System.Data.DataColumn("Netto", GetType(System.Decimal))
                Dim c8 As DataColumn = New System.Data.DataColumn("RUC", GetType(System.Decimal))
                Dim c9 As DataColumn = New System.Data.DataColumn("Marza", GetType(System.Decimal))
                Dim c9a As DataColumn = New System.Data.DataColumn("FoodCost", GetType(System.Decimal))
                Dim c10 As DataColumn = New System.Data.DataColumn("ProsProdaja", GetType(System.Decimal))
                Dim c11 As DataColumn = New System.Data.DataColumn("MT", GetType(System.Int32))
                Dim c12 As DataColumn = New System.Data.DataColumn("NazivMT", GetType(System.String))
                Dim c13 As DataColumn = New System.Data.DataColumn("Marza1", GetType(System.Decimal))

                RUC.Columns.Add(clh)
                RUC.Columns.Add(cld)
                RUC.Columns.Add(c1)
                RUC.Columns.Add(c2)
                RUC.Columns.Add(c5)
                RUC.Columns.Add(c6)
                RUC.Columns.Add(c7)
                RUC.Columns.Add(c7a)
                RUC.Columns.Add(c8)
                RUC.Columns.Add(c9)
                RUC.Columns.Add(c9a)
                RUC.Columns.Add(c10)
                RUC.Columns.Add(c11)
                RUC.Columns.Add(c12)
                RUC.Columns.Add(c13)

                Dim RUCOdjel As DataTable = Nothing
                Dim mtNaziv As String = ""
                Dim NazivMT As String = ""

                ' Cells are read by grid column name, which differs from the table column in three
                ' places: Brutto feeds Iznos, UdioNabave feeds FoodCost and ProsProd feeds
                ' ProsProdaja. IDOdjela and NazivOdjela are not carried over and are set to 0 and
                ' "". The MT name is looked up again for each row.
                For I As Integer = 0 To dgvPregledRUC.Rows.Count - 1
                    RUCOdjel = SelectResult("Select NazivMT from MT where MT=" & dgvPregledRUC.Rows(I).Cells("MT").Value, Nothing, True)
                    If RUCOdjel.Rows.Count = 0 Then
                        NazivMT = ""
                    Else
                        NazivMT = RUCOdjel.Rows(0)("NazivMT")
                    End If

                    Dim row As DataRow = RUC.NewRow

                    row("IDOdjela") = 0
                    row("NazivOdjela") = ""
                    row("IDArtikla") = dgvPregledRUC.Rows(I).Cells("IDArtikla").Value
                    row("NazivArtikla") = dgvPregledRUC.Rows(I).Cells("NazivArtikla").Value
                    row("Iznos") = dgvPregledRUC.Rows(I).Cells("Brutto").Value
                    row("Kolicina") = dgvPregledRUC.Rows(I).Cells("Kolicina").Value
                    row("NC") = dgvPregledRUC.Rows(I).Cells("NC").Value
                    row("Netto") = dgvPregledRUC.Rows(I).Cells("Netto").Value
                    row("RUC") = dgvPregledRUC.Rows(I).Cells("RUC").Value
                    row("Marza") = dgvPregledRUC.Rows(I).Cells("Marza").Value
                    row("Marza1") = dgvPregledRUC.Rows(I).Cells("Marza1").Value
                    row("FoodCost") = dgvPregledRUC.Rows(I).Cells("UdioNabave").Value
                    row("ProsProdaja") = dgvPregledRUC.Rows(I).Cells("ProsProd").Value
                    row("MT") = dgvPregledRUC.Rows(I).Cells("MT").Value
                    row("NazivMT") = NazivMT
                    RUC.Rows.Add(row)
                Next

            Catch ex As Exception
                ' A failure while copying is reported, and the print step below still runs with
                ' the rows copied so far.
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try
            Try
                Dim Vrsta_artikla As String
                ' rptPregledRUC2 takes the markup caption as mMarza1, whereas rptPregledRUC takes
                ' it as mMarza.
                Dim rpt2 As New rptPregledRUC2
                If rbUgostiteljski.Checked Then
                    Vrsta_artikla = MLString.ml_string(5048, "SAMO UGOSTITELJSKI ARTIKLI (reprezentacija nije uključena)")
                ElseIf rbTrgovacki.Checked Then
                    Vrsta_artikla = MLString.ml_string(5049, "SAMO TRGOVAČKI ARTIKLI (reprezentacija nije uključena)")
                Else
                    Vrsta_artikla = MLString.ml_string(5050, "SVE VRSTE ARTIKALA (reprezentacija nije uključena)")

                End If

                rpt2.SetDataSource(RUC)
                frmCR.CrystalReportViewer1.ReportSource = rpt2
                rpt2.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
                rpt2.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rpt2.SetParameterValue("NaslovDokumenta", MLString.ml_string(6561, "PREGLED OSTVARENE RAZLIKE U CIJENI"))
                rpt2.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                rpt2.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                rpt2.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                rpt2.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                rpt2.SetParameterValue("mNeto", MLString.ml_string(1650, "Neto"))
                rpt2.SetParameterValue("mRUC", MLString.ml_string(2117, "RUC"))
                rpt2.SetParameterValue("mMarza1", MLString.ml_string(2524, "Marža (%)"))
                rpt2.SetParameterValue("mMarza2", MLString.ml_string(6556, "Marža 1 (%)"))
                rpt2.SetParameterValue("mUdioNabave", MLString.ml_string(6557, "Udio nabave (%)"))
                rpt2.SetParameterValue("mProsProdaja", MLString.ml_string(6558, "Pros.prodaja"))
                rpt2.SetParameterValue("mProsjecnaVrijednost", MLString.ml_string(6559, "PROSJEČNA VRIJEDNOST:"))
                rpt2.SetParameterValue("mUkupnaVrijednost", MLString.ml_string(6560, "UKUPNA VRIJEDNOST:"))

                rpt2.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt2.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt2.SetParameterValue("Tel", mTelefon)
                rpt2.SetParameterValue("Fax", mFax)
                rpt2.SetParameterValue("Ziro", mZiro)
                rpt2.SetParameterValue("MB", mOIB)
                rpt2.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rpt2.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rpt2.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rpt2.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                rpt2.SetParameterValue("MT", lblMTNaziv.Text)
                rpt2.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))
                rpt2.SetParameterValue("DatumOd", dtpDatumOd.Value)
                rpt2.SetParameterValue("DatumDo", dtpDatumDo.Value)
                rpt2.SetParameterValue("VrstaArtikla", Vrsta_artikla)

                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
                poruka_radim(True, "", "")

            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Try

        End If

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Maps the combo choice into lblMT, the comma-separated MT key list that btnPrikazi reads. -1
    ''' gives "0", meaning no filter. 0 opens the FindMT picker and stores its list, with ""
    ''' becoming "0"; lblMTNaziv is left for btnPrikazi to fill. Any other value stores that single
    ''' key and uses the combo text as the name. Exceptions are ignored, leaving both labels as they
    ''' were.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        Try
            If cboMT.SelectedValue = -1 Then
                lblMT.Text = "0"
                lblMTNaziv.Text = MLString.ml_string(2458, "SVA MJESTA TROŠKA")
            ElseIf cboMT.SelectedValue = 0 Then
                lblMT.Text = frmFindMT.FindMT(999, 0)
                If lblMT.Text = "" Then
                    lblMT.Text = "0"
                End If
            Else
                lblMT.Text = cboMT.SelectedValue
                lblMTNaziv.Text = cboMT.Text

            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Any header click makes the next print use the grid-copy path until btnPrikazi runs again.
    ''' </summary>
    Private Sub dgvPregledRUC_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvPregledRUC.ColumnHeaderMouseClick
        mHeaderClick = True
    End Sub

End Class
