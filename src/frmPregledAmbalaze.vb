''' <summary>
''' Shows and prints balances of packaging documents (AmbalazaG headers with AmbalazaS lines) for
''' the selected cboMT value, filtered by partner, article and a date range. The filter state is
''' kept in nudIDPartnera and nudIDArtikla: 0 while nothing is chosen, -1 when the matching "all"
''' checkbox is ticked, and a positive ID once a lookup succeeds. btnPrikazi and btnIspis read these
''' values to pick one of four queries. Enter in txtPartner and txtEAN runs PostaviPartnera or
''' PostaviArtikl and then tabs on, and changes to the filter controls call IsprazniGrid so earlier
''' results are dropped. btnPrikazi fills the grid with a carry-in row plus one row per document
''' number, while btnIspis builds one total row per partner and article and passes it to a report
''' shown in the shared frmCR viewer.
''' </summary>
Public Class frmPregledAmbalaze

    Public Sub New()
        InitializeComponent()
        ' The color comes from postavi_boje, which is given the form itself. It is assigned after
        ' InitializeComponent, so it wins over any BackColor the designer code sets.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared (static) DevExpress setting, so this assignment switches
        ' the localizer for DevExpress editors across the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets every filter to its starting state: the default cboMT, no partner (ID 0), no article
    ''' (ID 0), and the current calendar month as the period. The checkboxes are not touched here.
    ''' </summary>
    Private Sub frmPregledAmbalaze_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'MT
        Me.cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        Me.cboMT.DisplayMember = "NazivMT"
        Me.cboMT.ValueMember = "MT"
        ' Reads the DefMT setting through GetSetting, falling back to "0" when none is stored. Val
        ' reads only the leading numeric part of the text, so a stored "12x" gives 12, and CLng
        ' turns the result into a Long for the MT comparison.
        Me.cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        'partner
        Me.nudIDPartnera.Value = 0
        ' ID 0 means no partner is chosen; txtPartner_LostFocus relies on this to keep focus in
        ' the field until one is picked.
        Me.txtPartner.Clear()
        'artikl
        Me.nudIDArtikla.Value = 0
        ' Clearing txtEAN and txtPartner fires their TextChanged handlers when the text actually
        ' changes, and those handlers empty the grid.
        Me.txtEAN.Clear()
        Me.lblNazivArtikla.Text = ""
        'datumi
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        ' DaysInMonth gives the last day, so the default period is the whole current month; in a
        ' 30-day month DatumOd is day 1 and DatumDo day 30. Only the date part counts, because the
        ' queries format these values as 00:00:00 and 23:59:59.
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, DateTime.DaysInMonth(Now.Year, Now.Month))
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting from 0 to the text length highlights the whole entry, so typing replaces it
        ' instead of appending.
        Me.cboMT.Select(0, Len(Me.cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Chr(9) is a Tab keystroke, so Enter moves focus to the next control in tab order; the
        ' date pickers use the same pattern.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    ''' <summary>
    ''' Left empty; the grid is cleared for a new cboMT choice in cboMT_SelectedValueChanged.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtPartner_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartner.GotFocus
        Me.txtPartner.SelectAll()
    End Sub

    Private Sub txtPartner_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPartner.KeyDown
        ' The lookup runs before the Tab is sent, so txtPartner_LostFocus, which the Tab triggers,
        ' already sees the new nudIDPartnera value and does not pull focus back.
        If e.KeyCode = Keys.Enter Then
            PostaviPartnera()
            SendKeys.Send(Chr(9))
        End If
    End Sub


    ''' <summary>
    ''' Lets the user pick a partner through frmFindKupac.FindPartner, which gets the selected cboMT
    ''' value and four flags; the typed text in txtPartner is not among its arguments. The returned
    ''' ID goes into nudIDPartnera, and that ID decides which branch btnPrikazi and btnIspis take.
    ''' </summary>
    Private Sub PostaviPartnera()
        Dim r As DataTable = Nothing
        Me.nudIDPartnera.Value = frmFindKupac.FindPartner(Me.cboMT.SelectedValue, False, False, True, True)
        If Me.nudIDPartnera.Value <> 0 Then
            ' The name is read back with both ID and MT, the same pair the display and print
            ' queries join AdresarEvidencijski on. Both values are numeric, so they are
            ' concatenated into the SQL text directly.
            r = SelectResult("SELECT Naziv from AdresarEvidencijski where ID=" & Me.nudIDPartnera.Value & " and MT=" & Me.cboMT.SelectedValue, Nothing, True)
            ' With no matching row, txtPartner keeps whatever it held while nudIDPartnera already
            ' holds the chosen ID.
            If r.Rows.Count > 0 Then Me.txtPartner.Text = r.Rows(0).Item("Naziv")
        Else
            ' A return of 0 clears the text, and the TextChanged that this fires empties the grid.
            Me.txtPartner.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Holds focus in txtPartner while no partner is set (ID 0). A picked partner (positive ID) or
    ''' the "all partners" choice (-1) lets focus leave.
    ''' </summary>
    Private Sub txtPartner_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartner.LostFocus
        If Me.nudIDPartnera.Value = 0 Then
            Me.txtPartner.Focus()
            Me.txtPartner.Clear()
        End If
    End Sub

    Private Sub txtPartner_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPartner.TextChanged
        ' Any change of the partner text, whether typed or set by code, empties the grid so
        ' results computed for a different partner are not left on screen.
        IsprazniGrid()
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        Me.txtEAN.SelectAll()
    End Sub

    ''' <summary>
    ''' On Enter, resolves the article either from the typed EAN or, when the box is empty, from the
    ''' PLU lookup form, then hands the ID to PostaviArtikl.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The label is blanked first so a failed lookup doesn't leave the previous article's
            ' name showing.
            lblNazivArtikla.Text = ""
            Dim r As DataTable
            If Me.txtEAN.Text <> "" Then
                Try
                    ' Single quotes in the typed code are doubled so the text stays inside the SQL
                    ' string literal. When several EAN rows match, the first row returned supplies
                    ' the article ID.
                    r = SelectResult("Select * from EAN where EAN='" & Replace(Me.txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' Unknown code: the ID is reset to 0 and the message shown. No Tab is sent, so
                    ' focus stays in txtEAN for another try.
                    If r.Rows.Count = 0 Then
                        r = Nothing
                        Me.nudIDArtikla.Value = 0
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' PostaviArtikl then overwrites txtEAN with the article's main EAN, which
                        ' can differ from the code that was typed.
                        Me.nudIDArtikla.Value = r.Rows(0).Item("IDArtikla")
                        PostaviArtikl(Me.nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    ' If SelectResult throws, nudIDArtikla keeps the value it had before Enter was
                    ' pressed.
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
            Else
                'pozovi frmPlu 
                With frmFindPLU
                    ' Fields of frmFindPLU are preset before FindPLU is called; the values are
                    ' passed on as they stand and are not interpreted here.
                    .nud0.Value = 9
                    .nud1.Value = 96
                    .nud2.Value = 999
                    .nud3.Value = 999
                    .nud4.Value = 999
                    .nud5.Value = 999
                End With
                ' A return of 0 is treated as no choice, and the handler stops with the article ID
                ' left at 0.
                Me.nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                If Me.nudIDArtikla.Value = 0 Then
                    Exit Sub
                Else
                    PostaviArtikl(Me.nudIDArtikla.Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills lblNazivArtikla and txtEAN for the article, then tabs on. Both callers set
    ''' nudIDArtikla to the same ID they pass just before the call, and the queries here read that
    ''' control rather than the ID parameter.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim r As DataTable
        Dim i As Integer
        Dim RezimEAN As Boolean
        Try
            r = SelectResult("Select * From Artikli where ID=" & Me.nudIDArtikla.Value, Nothing, True)
            ' The label is Naziv, followed by Sifra in parentheses when Sifra is not empty; Naziv
            ' "X" with Sifra "12" gives "X ( 12 )". If no Artikli row exists, Rows(0) throws and
            ' the Catch below reports it.
            Me.lblNazivArtikla.Text = r.Rows(0).Item("Naziv") & IIf(Len(r.Rows(0).Item("Sifra")) > 0, " ( " & r.Rows(0).Item("Sifra") & " )", "")
            RezimEAN = False
            'pronađi glavni EAN
            r = SelectResult("Select * from EAN where IDArtikla=" & Me.nudIDArtikla.Value, Nothing, True)
            If r.Rows.Count > 0 Then
                ' Takes the first row flagged GlavniEAN and stops there, with RezimEAN recording
                ' whether a flagged row was found. For rows A (not flagged), B (flagged) and C
                ' (flagged), B is shown.
                For i = 0 To r.Rows.Count - 1
                    If r.Rows(i).Item("GlavniEAN") = True Then
                        ' Assigning txtEAN.Text fires txtEAN_TextChanged, so the grid is emptied
                        ' whenever the shown code changes.
                        Me.txtEAN.Text = r.Rows(i).Item("EAN")
                        RezimEAN = True
                        Exit For
                    Else
                        RezimEAN = False
                    End If
                Next
                ' With no flagged row, the first row's EAN is used; with no EAN rows at all,
                ' txtEAN keeps its current text.
                If RezimEAN = False Then Me.txtEAN.Text = r.Rows(0).Item("EAN")
            End If
            r = Nothing
            ' Tab moves focus past txtEAN once the article is set, matching the Enter behavior of
            ' the other filter fields.
            SendKeys.Send(Chr(9))
        Catch ex As Exception
            ' Any failure while reading the article or its codes is shown through Poruka together
            ' with the exception message.
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
        ' Any change of the EAN text, typed or set by PostaviArtikl or the checkbox handler,
        ' empties the grid.
        IsprazniGrid()
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
        ' A new start date changes both the carry-in cut-off and the period, so earlier results
        ' are dropped.
        IsprazniGrid()
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(Chr(9))
    End Sub

    ''' <summary>
    ''' Unbinds the grid from its DataTable so no result stays on screen for filters that have since
    ''' changed. It is called from the change handlers of cboMT, txtPartner, txtEAN and both date
    ''' pickers.
    ''' </summary>
    Private Sub IsprazniGrid()
        Me.dgv.DataSource = Nothing
    End Sub

    Private Sub cboMT_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged
        IsprazniGrid()
    End Sub

    Private Sub dtpDatumDo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumDo.ValueChanged
        IsprazniGrid()
    End Sub

    ''' <summary>
    ''' Ticking switches to all partners: the ID becomes -1, which btnPrikazi and btnIspis read as
    ''' "no partner filter", and focus jumps to txtEAN. The text set here also becomes the Partner
    ''' parameter of the printed report.
    ''' </summary>
    Private Sub chkSviPartneri_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviPartneri.CheckedChanged
        If Me.chkSviPartneri.Checked = True Then
            Me.txtPartner.Text = ml_string(4976, "SVI PARTNERI")
            ' Because the ID is -1 and not 0, txtPartner_LostFocus no longer holds focus in the
            ' partner field.
            Me.nudIDPartnera.Value = -1
            Me.txtEAN.SelectAll()
            Me.txtEAN.Focus()
        Else
            ' Unticking returns to the no-partner state (ID 0) and focuses txtPartner, where
            ' LostFocus then keeps the user until a partner is picked.
            Me.txtPartner.Clear()
            Me.nudIDPartnera.Value = 0
            Me.txtPartner.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Ticking selects all articles (ID -1) and focuses btnPrikazi, since no further article input
    ''' is needed. Unticking restores ID 0 with an empty label and code and focuses txtEAN.
    ''' </summary>
    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        If Me.chkSviArtikli.Checked = True Then
            Me.lblNazivArtikla.Text = ml_string(420, "SVI ARTIKLI")
            Me.nudIDArtikla.Value = -1
            ' Clearing txtEAN empties the grid through its TextChanged handler when the box held
            ' text.
            Me.txtEAN.Clear()
            Me.btnPrikazi.Focus()
        Else
            Me.lblNazivArtikla.Text = ""
            Me.txtEAN.Clear()
            Me.nudIDArtikla.Value = 0
            Me.txtEAN.SelectAll()
            Me.txtEAN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the on-screen view for the current filters. For each partner and article, it shows
    ''' one carry-in row from documents dated before DatumOd and one row per document number within
    ''' the period. The four branches differ only in whether the IDPartnera and IDArtikla conditions
    ''' are added to the query.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' poruka_radim is called with False before the work and with True on both the success and
        ' error paths. DoEvents lets pending window messages run before the blocking query starts.
        poruka_radim(False, "", "")
        Application.DoEvents()
        Dim r As DataTable = Nothing

        Try
            ' Inner query x is a UNION ALL of two parts, both limited to Zakljuceno = 1, Storno =
            ' 0 and the selected MT. The first part sums KolicinaUlaz minus KolicinaIzlaz, and the
            ' same weighted by MPC, per partner and article for documents dated before DatumOd at
            ' midnight, tagged Broj 0 with an empty Datum. The second part gives each document
            ' line dated between DatumOd 00:00:00 and DatumDo 23:59:59. Query y then groups by
            ' partner, article and Broj.
            If Me.nudIDPartnera.Value > 0 And Me.nudIDArtikla.Value > 0 Then
                ' Worked example: a carry-in of 10 units at MPC 2, plus period document Broj 7
                ' with Ulaz 5 and Izlaz 2, gives a Broj 0 row (Donos 10, Saldo 10, SaldoIzn 20)
                ' and a Broj 7 row (Ulaz 5, Izlaz 2, Saldo 3, SaldoIzn 6). Saldo is per row, not a
                ' running total. Lines sharing a Broj are summed into one row, and style 104
                ' renders Datum as dd.mm.yyyy text.
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,CONVERT(VARCHAR(12),y.Datum, 104) as Datum,y.Broj,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                 "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,max(x.Datum) as Datum,max(x.Broj) as Broj,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                 " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera, '' as Datum, 0 as Broj,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                 " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                 " union all" & _
                                 " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera,AmbalazaG.Datum, AmbalazaG.Broj, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                 " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                 " )x" & _
                                 " group by x.IDPartnera,x.IDArtikla,x.Broj)y" & _
                                 " order by y.Datum,y.Broj,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value > 0 And Me.nudIDArtikla.Value = -1 Then
                'SVI ARTIKLI
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,CONVERT(VARCHAR(12),y.Datum, 104) as Datum,y.Broj,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                 "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,max(x.Datum) as Datum,max(x.Broj) as Broj,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                 " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera, '' as Datum, 0 as Broj,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                 " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                 " union all" & _
                                 " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera,AmbalazaG.Datum, AmbalazaG.Broj, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                 " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                 " )x" & _
                                 " group by x.IDPartnera,x.IDArtikla,x.Broj)y" & _
                                 " order by y.Datum,y.Broj,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value = -1 And Me.nudIDArtikla.Value > 0 Then
                ' All partners with one article: the IDPartnera condition is dropped from both
                ' halves, so each partner with lines for that article under the selected MT gets
                ' its own rows. The inner join still requires a matching AdresarEvidencijski row
                ' with the same MT.
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,CONVERT(VARCHAR(12),y.Datum, 104) as Datum,y.Broj,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                  "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,max(x.Datum) as Datum,max(x.Broj) as Broj,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                  " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera, '' as Datum, 0 as Broj,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                  " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                  " union all" & _
                                  " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera,AmbalazaG.Datum, AmbalazaG.Broj, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                  " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " )x" & _
                                  " group by x.IDPartnera,x.IDArtikla,x.Broj)y" & _
                                  " order by y.Datum,y.Broj,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value = -1 And Me.nudIDArtikla.Value = -1 Then
                ' Both set to -1: only MT, the two document flags and the dates restrict the rows.
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,CONVERT(VARCHAR(12),y.Datum, 104) as Datum,y.Broj,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                  "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,max(x.Datum) as Datum,max(x.Broj) as Broj,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                  " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera, '' as Datum, 0 as Broj,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                  " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                  " union all" & _
                                  " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera,AmbalazaG.Datum, AmbalazaG.Broj, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                  " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " )x" & _
                                  " group by x.IDPartnera,x.IDArtikla,x.Broj)y" & _
                                  " order by y.Datum,y.Broj,y.NazivArtikla", Nothing, True)

            End If
            ' r stays Nothing when no branch matched, for example when either ID is still 0.
            Me.dgv.DataSource = r
            ' ClearSelection removes the highlight the grid places on its first row after binding.
            Me.dgv.ClearSelection()
            ' SrediGrid runs only after binding because it looks columns up by the names the
            ' query's SELECT list produces.
            SrediGrid()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The exception text is appended below the localized heading so the cause of a failed
            ' query is visible to the user.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbCrLf & vbCrLf & ex.Message, ml_string(4977, "PREGLED AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out the columns produced by btnPrikazi: it hides the two ID columns and sets order,
    ''' headers, widths, alignment and number formats. Columns are indexed by name, so every name
    ''' used here must match an alias in the grid query's SELECT list.
    ''' </summary>
    Private Sub SrediGrid()
        ' The IDs stay in the bound DataTable but are hidden from view.
        Me.dgv.Columns("IDPartnera").Visible = False
        Me.dgv.Columns("IDArtikla").Visible = False
        ' DisplayIndex sets the on-screen order without changing the column order of the
        ' DataTable.
        Me.dgv.Columns("NazivPartnera").DisplayIndex = 0
        Me.dgv.Columns("Datum").DisplayIndex = 1
        Me.dgv.Columns("Broj").DisplayIndex = 2
        Me.dgv.Columns("NazivArtikla").DisplayIndex = 3
        Me.dgv.Columns("JMJ").DisplayIndex = 4
        Me.dgv.Columns("Donos").DisplayIndex = 5
        Me.dgv.Columns("Ulaz").DisplayIndex = 6
        Me.dgv.Columns("Izlaz").DisplayIndex = 7
        Me.dgv.Columns("Saldo").DisplayIndex = 8
        Me.dgv.Columns("SaldoIzn").DisplayIndex = 9


        ' Header texts are fixed literals here, while the printed report gets its captions through
        ' ml_string.
        Me.dgv.Columns("NazivPartnera").HeaderText = "Partner"
        Me.dgv.Columns("Datum").HeaderText = "Datum"
        Me.dgv.Columns("Broj").HeaderText = "Broj"
        Me.dgv.Columns("NazivArtikla").HeaderText = "Naziv artikla"
        Me.dgv.Columns("JMJ").HeaderText = "JMJ"
        Me.dgv.Columns("Donos").HeaderText = "Donos"
        Me.dgv.Columns("Ulaz").HeaderText = "Ulaz"
        Me.dgv.Columns("Izlaz").HeaderText = "Izlaz"
        Me.dgv.Columns("Saldo").HeaderText = "Saldo"
        Me.dgv.Columns("SaldoIzn").HeaderText = "Iznos"


        ' Widths are in pixels.
        Me.dgv.Columns("NazivPartnera").Width = 208
        Me.dgv.Columns("Datum").Width = 80
        Me.dgv.Columns("Broj").Width = 60
        Me.dgv.Columns("NazivArtikla").Width = 180
        Me.dgv.Columns("JMJ").Width = 40
        Me.dgv.Columns("Donos").Width = 80
        Me.dgv.Columns("Ulaz").Width = 80
        Me.dgv.Columns("Izlaz").Width = 80
        Me.dgv.Columns("Saldo").Width = 80
        Me.dgv.Columns("SaldoIzn").Width = 80


        ' Names are aligned left, date, number and JMJ are centered, and the quantities and amount
        ' are aligned right so their digits line up.
        Me.dgv.Columns("NazivPartnera").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.dgv.Columns("Datum").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgv.Columns("Broj").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgv.Columns("NazivArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.dgv.Columns("JMJ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.dgv.Columns("Donos").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgv.Columns("Ulaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgv.Columns("Izlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgv.Columns("Saldo").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.dgv.Columns("SaldoIzn").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' N3 shows quantities with three decimals (13 appears as 13.000) and N2 the amount with
        ' two; group and decimal separators follow the current culture.
        Me.dgv.Columns("Donos").DefaultCellStyle.Format = "N3"
        Me.dgv.Columns("Ulaz").DefaultCellStyle.Format = "N3"
        Me.dgv.Columns("Izlaz").DefaultCellStyle.Format = "N3"
        Me.dgv.Columns("Saldo").DefaultCellStyle.Format = "N3"
        Me.dgv.Columns("SaldoIzn").DefaultCellStyle.Format = "N2"

    End Sub

    ''' <summary>
    ''' Prints totals for the same filters. Unlike btnPrikazi, query y groups only by partner and
    ''' article, so each pair yields one row with Saldo = Donos + Ulaz - Izlaz. With the example
    ''' numbers from the grid query, that row has Donos 10, Ulaz 5, Izlaz 2, Saldo 13 and SaldoIzn
    ''' 20 + 10 - 4 = 26.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        ' Any error from poruka_radim or DoEvents here is swallowed so it cannot stop the print.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Dim r As DataTable = Nothing

        Try
            ' Same four filter branches as btnPrikazi, but the Datum and Broj columns are left
            ' out, and rows are ordered by partner name, then article name.
            If Me.nudIDPartnera.Value > 0 And Me.nudIDArtikla.Value > 0 Then
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                 "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                 " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                 " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                 " union all" & _
                                 " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                 " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                 " )x" & _
                                 " group by x.IDPartnera,x.IDArtikla)y" & _
                                 " order by y.NazivPartnera,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value > 0 And Me.nudIDArtikla.Value = -1 Then
                'SVI ARTIKLI
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                 "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                 " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                 " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                 " union all" & _
                                 " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera,AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                 " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                 " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                 " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                 " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                 " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.IDPartnera=" & Me.nudIDPartnera.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                 " )x" & _
                                 " group by x.IDPartnera,x.IDArtikla)y" & _
                                 " order by y.NazivPartnera,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value = -1 And Me.nudIDArtikla.Value > 0 Then
                ' All partners for one article: one total row per partner that has lines for that
                ' article.
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                  "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                  " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                  " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                  " union all" & _
                                  " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                  " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaS.IDArtikla = " & Me.nudIDArtikla.Value & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " )x" & _
                                  " group by x.IDPartnera,x.IDArtikla)y" & _
                                  " order by y.NazivPartnera,y.NazivArtikla", Nothing, True)
            ElseIf Me.nudIDPartnera.Value = -1 And Me.nudIDArtikla.Value = -1 Then
                ' All partners and all articles: one total row per partner and article pair under
                ' the selected MT.
                r = SelectResult(" select y.IDPartnera,y.NazivPartnera,y.IDArtikla,y.NazivArtikla,y.JMJ,y.Donos,y.Ulaz,y.Izlaz,y.Saldo,y.SaldoIzn from " & _
                                  "(Select x.IDPartnera,max(x.NazivPartnera) as NazivPartnera,x.IDArtikla,max(x.NazivArtikla) as NazivArtikla, min(x.JMJ) as JMJ,sum(x.Donos) as Donos,sum(x.Ulaz) as Ulaz,sum(x.Izlaz) as Izlaz,SUM(x.Donos)+SUM(x.Ulaz)-SUM(x.Izlaz) as Saldo, sum(x.DonosIzn)+ SUM(x.UlazIzn)-SUM(x.IzlazIzn) as SaldoIzn From" & _
                                  " (Select max(AmbalazaG.IDPartnera) as IDPartnera, max(AdresarEvidencijski.Naziv) as NazivPartnera,AmbalazaS.IDArtikla, max(AmbalazaS.NazivArtikla) as NazivArtikla, SUM(AmbalazaS.KolicinaUlaz)-SUM(AmbalazaS.KolicinaIzlaz) as Donos,0 as Ulaz, 0 as Izlaz, max(AmbalazaS.JMJ) as JMJ, SUM(AmbalazaS.KolicinaUlaz*AmbalazaS.MPC)-SUM(AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC) as DonosIzn, 0 as UlazIzn, 0 as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.Datum < '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "'" & _
                                  " Group by AmbalazaG.IDPartnera,AmbalazaS.IDArtikla" & _
                                  " union all" & _
                                  " Select AmbalazaG.IDPartnera, AdresarEvidencijski.Naziv as NazivPartnera, AmbalazaS.IDArtikla, AmbalazaS.NazivArtikla," & _
                                  " 0 as Donos,AmbalazaS.KolicinaUlaz as Ulaz,AmbalazaS.KolicinaIzlaz as Izlaz, AmbalazaS.JMJ,0 as DonosIzn, AmbalazaS.KolicinaUlaz*AmbalazaS.MPC as UlazIzn, AmbalazaS.KolicinaIzlaz*AmbalazaS.MPC as IzlazIzn" & _
                                  " from AmbalazaS inner join AmbalazaG on AmbalazaG.ID = AmbalazaS.ID" & _
                                  " inner join AdresarEvidencijski on AdresarEvidencijski.ID = AmbalazaG.IDPartnera and AdresarEvidencijski.MT = " & Me.cboMT.SelectedValue & _
                                  " where AmbalazaG.Zakljuceno = 1 and AmbalazaG.Storno = 0" & _
                                  " and AmbalazaG.MT = " & Me.cboMT.SelectedValue & " and AmbalazaG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " )x" & _
                                  " group by x.IDPartnera,x.IDArtikla)y" & _
                                  " order by y.NazivPartnera,y.NazivArtikla", Nothing, True)
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The title uses the same ml_string entry as the report heading, so error and report
            ' share one caption.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4978, "GREŠKA PRI ISPISU") & vbCrLf & vbCrLf & ex.Message, ml_string(4979, "PREGLED AMBALAŽE ULAZ - IZLAZ"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' rpt is declared outside the Try so the Catch below can still reach it and dispose it.
        Dim rpt As rptPregledAmbalazeUlazIzlaz = Nothing
        Try
            rpt = New rptPregledAmbalazeUlazIzlaz
            ' The report reads its rows from the DataTable built above.
            rpt.SetDataSource(r)
            ' frmCR is a shared default instance, so each print replaces the report that it shows,
            ' and the replaced report is disposed.
            Dim stari As IDisposable = TryCast(frmCR.CrystalReportViewer1.ReportSource, IDisposable)
            ' The new report is attached before its parameters are set, and the previous report is
            ' disposed only after the viewer has switched away from it.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            If stari IsNot Nothing Then stari.Dispose()
            ' MLW Translation before message
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPartner", ml_string(95, "Partner:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            rpt.SetParameterValue("mDonos", ml_string(1146, "Donos"))
            rpt.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
            rpt.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
            rpt.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
            rpt.SetParameterValue("mIznos", ml_string(633, "Iznos"))
            rpt.SetParameterValue("mMPVrijednost", ml_string(6481, "Maloprodajna vrijednost:"))
            rpt.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            ' MLW Translation end
            rpt.SetParameterValue("NaslovDokumenta", ml_string(4979, "PREGLED AMBALAŽE ULAZ - IZLAZ"))
            ' Header details are read from the m-prefixed variables; MB is fed from mOIB, and its
            ' caption is the OIB label.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' MT and Partner print the visible texts of cboMT and txtPartner, so with all partners
            ' ticked the partner line shows the text set by chkSviPartneri.
            rpt.SetParameterValue("MT", Me.cboMT.Text)
            rpt.SetParameterValue("Partner", Me.txtPartner.Text)
            ' The footer line joins the major, minor and build parts of the application version,
            ' the machine name, the user name and the current time in dd.MM.yyyy HH:mm:ss form.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))
            ' The date values are passed as the pickers hold them, including any time of day,
            ' while the query filters used whole-day bounds.
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' frmCR is shown non-modally, so this handler returns while the viewer stays open on
            ' the report.
            frmCR.WindowState = System.Windows.Forms.FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' The report is disposed here only if it never reached the viewer; once attached, the
            ' viewer holds it, and the next print disposes it.
            If rpt IsNot Nothing AndAlso frmCR.CrystalReportViewer1.ReportSource IsNot rpt Then rpt.Dispose()
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(4978, "GREŠKA PRI ISPISU") & vbCrLf & vbCrLf & ex.Message, ml_string(4979, "PREGLED AMBALAŽE ULAZ - IZLAZ"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
