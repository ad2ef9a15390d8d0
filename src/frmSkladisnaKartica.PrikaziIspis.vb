' Lets the user pick an article, either by scanning or typing a barcode or through the frmFindPLU
' search dialog, and then builds its stock card for the location in cboMT and the year in
' nudGodina. The article ID lives in nudIDArtikla: txtEAN_KeyDown and PostaviArtikl set it, while
' btnPrikazi_Click and btnPS_Click read it. btnPrikazi_Click runs one UNION ALL query over the
' document tables, walks the rows in order to compute the running balance, and fills the shared
' myDataTableSkl, which feeds the grid and the totals. btnIspis_Click prints whatever that table
' holds through one of two Crystal reports chosen by a stored setting, so the card has to be shown
' before it is printed. Both btnPrikazi_Click and btnPS_Click run their commands on the shared
' myConnection.
Imports DevExpress.XtraEditors
Partial Public Class frmSkladisnaKartica
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared between btnPrikazi_Click, which replaces it with a new table each time its query
    ''' succeeds, and btnIspis_Click, which prints it without reloading. Until the card has been
    ''' shown once, it is an empty table with no columns. An early exit from btnPrikazi_Click leaves
    ''' the previous table untouched even though the grid is cleared.
    ''' </summary>
    Dim myDataTableSkl As New DataTable


    ''' <summary>
    ''' Shows the name of the article whose ID is in nudIDArtikla, puts its main barcode into
    ''' txtEAN, then sends Tab to move on. It is where both ways of choosing an article in
    ''' txtEAN_KeyDown end: the barcode lookup and the search dialog.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Try


            ' Callers set nudIDArtikla.Value before calling, because both queries read the article
            ' ID from that control.
            Dim dt As DataTable = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' When no article has that ID, Rows(0) throws and the Catch below shows the error
            ' message.
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")

            ' Only a GlavniEAN match sets this to True, and that match also ends the loop, so
            ' after the loop it tells whether any row was flagged; the False assignments on other
            ' rows can never undo a match.
            Dim ok As Boolean = False

            'START
            Dim dtSveEANjeve As DataTable = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            ' With no barcode rows, txtEAN keeps the text it already had and no Tab is sent, so
            ' focus stays where it was.
            If dtSveEANjeve.Rows.Count > 0 Then
                For i As Integer = 0 To dtSveEANjeve.Rows.Count - 1 Step 1
                    ' The first row flagged GlavniEAN wins. Without a flagged row, the first
                    ' barcode row is used instead.
                    If dtSveEANjeve.Rows(i).Item("GlavniEAN") = True Then
                        ' Example: for barcode rows A (GlavniEAN False), B (True) and C (True), A
                        ' leaves ok False, B is written to txtEAN and the loop stops, so C is
                        ' never read.
                        txtEAN.Text = dtSveEANjeve.Rows(i).Item("EAN")
                        ok = True
                        Exit For
                    Else
                        ok = False
                    End If
                Next i
                If Not ok Then
                    txtEAN.Text = dtSveEANjeve.Rows(0).Item("EAN")
                End If

                ' Focus only moves on when the article has at least one barcode.
                SendKeys.Send(ChrW(Keys.Tab))

            End If
            dtSveEANjeve = Nothing
            'END
            dt = Nothing
        Catch exc As Exception
            ' Failures from both queries and from the Rows(0) access are reported here; when the
            ' call comes from txtEAN_KeyDown, the name label was cleared beforehand and stays
            ' empty after an error.
            modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
        End Try
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        ' Selecting the whole text on focus lets a new scan or typed barcode replace the old one.
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' Only Enter does anything. With text in the box, the barcode is looked up in EAN; with an
    ''' empty box, the frmFindPLU search dialog chooses the article. Both paths end in
    ''' PostaviArtikl.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' The grid and name are cleared before the lookup, so a failed lookup leaves nothing
            ' from the previous article on screen.
            DataGridView1.DataSource = Nothing '25.07.2012.
            lblNazivArtikla.Text = "" '25.07.2012.

            ' The test is for an exactly empty string, so a box holding only spaces still goes to
            ' the lookup, finds no row and shows the unknown-article message.
            If txtEAN.Text <> "" Then
                Try
                    ' Apostrophes are doubled so that a barcode containing one stays inside the
                    ' SQL string literal.
                    Dim dt As DataTable = modSmartOffice.SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    ' When the barcode is unknown, nudIDArtikla is not changed here, so it still
                    ' holds the ID of the article chosen before, even though that article's name
                    ' and card were just cleared.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        modSmartOffice.Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Else
                        ' When the same barcode is stored more than once, the first returned row
                        ' decides the article.
                        nudIDArtikla.Value = dt.Rows(0).Item("IDArtikla")
                        ' PostaviArtikl rewrites txtEAN with the article's main barcode. Scanning
                        ' a secondary barcode B of an article whose main barcode is A therefore
                        ' leaves A in the box.
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch exc As Exception
                    modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
                End Try

            Else
                'Pozovi pomoc!
                frmFindPLU.nud0.Value = 2
                ' Together with nud0 set just before, these controls on the frmFindPLU default
                ' instance receive the same values that FindPLU gets as its first, second, third
                ' and sixth arguments: 2, 9, 3 and 93.
                frmFindPLU.nud1.Value = 9
                frmFindPLU.nud2.Value = 3
                frmFindPLU.nud3.Value = 93

                ' nud4 and nud5 both get 999, matching the seventh and tenth FindPLU arguments.
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999


                ' An empty barcode plus Enter opens the search dialog instead of doing a lookup.
                nudIDArtikla.Value = frmFindPLU.FindPLU(2,
                                                        9,
                                                        3,
                                                        0,
                                                        96,
                                                        93,
                                                        999,
                                                        0,
                                                        False,
                                                        999,
                                                        Nothing)

                ' A Decimal compared with Nothing is compared with 0, so a dialog result of 0 ends
                ' here without loading an article.
                If nudIDArtikla.Value = Nothing Then
                    ' Leaving here keeps nudIDArtikla at 0 and the grid and name cleared, so a
                    ' later btnPrikazi_Click stops at its own zero check.
                    Exit Sub
                End If

                ' The chosen article's main barcode then replaces the empty text in txtEAN.
                PostaviArtikl(nudIDArtikla.Value)

            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the stock card of the article in nudIDArtikla for the chosen MT and year: every closed
    ''' document and its storno, in the order of the card that AzurirajNC rebuilds, with the running
    ''' balance (Saldo) and its value at purchase price (NV). A full inventory (Ident 9) sets the
    ''' balance to the counted quantity and its storno (Ident 10) takes it back. With chkZbirniPrikaz
    ''' the rows of one document kind on one day are shown as one. The totals of inflows and outflows
    ''' leave the inventories out, as the printed card says.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Clearing first means an early exit or an error below leaves an empty grid, because the
        ' new table is bound only at the very end.
        DataGridView1.DataSource = Nothing
        ' Both the article and the location must be set; the year always has a value because Load
        ' sets it. nudUlaz, nudIzlaz, nudStanje and myDataTableSkl keep their previous values on
        ' this exit.
        If nudIDArtikla.Value = 0 OrElse cboMT.SelectedValue Is Nothing Then Exit Sub
        Try
            ' Each UNION ALL branch returns one document kind for @MT and @IDArtikla between @Od
            ' and @Do, and tables with a Zakljuceno flag give only closed documents. A storno
            ' branch repeats a cancelled document at DatumStorno with its quantity negated in the
            ' same column, so a receipt of 10 and its storno of -10 net to zero. Full inventories
            ' carry Ident 9 and their stornos Ident 10; every other branch uses Ident 0 or 1.
            ' Datum1 is Datum cut to midnight through CONVERT style 101.
            Dim cmdKartica As New SqlClient.SqlCommand("SELECT x.Ident, x.Datum, x.Datum1, x.Dok, x.BrDok, x.Ulaz, x.Izlaz, x.NC, x.MPC FROM (" &
                    "SELECT 9 as Ident, InventuraG.Godina, 'INVENTURA' as Dok,0 as Dok1, InventuraG.BrInventure as BrDok,InventuraG.DatumZaklj as Datum, " & _
                    "cast(CONVERT(varchar,InventuraG.DatumZaklj,101)as DateTime) as Datum1, InventuraS.KolicinaPoslije as Ulaz, InventuraS.KolicinaPrije AS Izlaz, " & _
                    "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
                    "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID " & _
                    "WHERE (InventuraG.MT = @MT) and InventuraG.Zakljuceno = 1 AND VrstaInventure=1 And (InventuraS.IDArtikla = @IDArtikla) " & _
                    "and InventuraG.DatumZaklj >= @Od and InventuraG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 10 as Ident,InventuraG.Godina, 'INVENTURA - STORNO' as Dok,1 as Dok1, InventuraG.BrInventure as BrDok," & _
                    "InventuraG.DatumStorno as Datum, cast(CONVERT(varchar,InventuraG.DatumStorno,101)as DateTime) as Datum1, -InventuraS.KolicinaPoslije as Ulaz, InventuraS.KolicinaPrije AS Izlaz, " & _
                    "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
                    "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID" & _
                    " WHERE (InventuraG.Zakljuceno=1) and (InventuraG.Storno=1) AND VrstaInventure=1 and (InventuraG.MT = @MT) And (InventuraS.IDArtikla = @IDArtikla) " & _
                    "and InventuraG.DatumStorno >= @Od and InventuraG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI IZLAZ' as Dok,2 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1, 0 as Ulaz, MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
                    "FROM MedjusklS INNER JOIN  MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
                    "WHERE (MedjuSklG.Zakljuceno=1 ) AND (Otpremno = @MT) AND (MedjusklS.IDArtikla = @IDArtikla) and (Ulaz=0) and MedjuSklG.DatumZaklj >= @Od and MedjuSklG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI IZLAZ - STORNO' as Dok,3 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, 0 as Ulaz, -MedjusklS.Kolicina as Izlaz, MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
                    "FROM MedjusklS INNER JOIN  MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID " & _
                    "WHERE (MedjuSklG.Zakljuceno=1) and (MedjuSklG.Storno=1) AND (Otpremno = @MT) AND (MedjusklS.IDArtikla = @IDArtikla) and (Ulaz=0) and MedjuSklG.DatumStorno >= @Od and MedjuSklG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 0 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI ULAZ' as Dok,4 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumZaklj as Datum, cast(CONVERT(varchar,MedjusklG.DatumZaklj,101)as DateTime) as Datum1," & _
                    " MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
                    "FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID" & _
                    " WHERE (MedjuSklG.Zakljuceno=1 ) AND (Dopremno = @MT) AND (MedjusklS.IDArtikla = @IDArtikla) and (Ulaz=1) and MedjuSklG.DatumZaklj >= @Od and MedjuSklG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 0 as Ident,MedjusklG.Godina,  'MEĐUSKLADIŠNI ULAZ - STORNO' as Dok,5 as Dok1, RBMedjuSkl as BrDok,MedjusklG.DatumStorno as Datum, cast(CONVERT(varchar,MedjusklG.DatumStorno,101)as DateTime) as Datum1, -MedjusklS.Kolicina as Ulaz, 0 as Izlaz , MedjusklS.NC, MedjusklS.MPC, 0 As Saldo, MedjusklG.ID " & _
                    "FROM MedjusklS INNER JOIN MedjusklG ON MedjusklS.IDGlave = MedjusklG.ID" & _
                    " WHERE (MedjuSklG.Zakljuceno=1) and (MedjuSklG.Storno=1) AND (Dopremno = @MT) AND (MedjusklS.IDArtikla = @IDArtikla) and (Ulaz=1) and MedjuSklG.DatumStorno >= @Od and MedjuSklG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,MPRGlava.Godina,  'RAČUN - KASA' as Dok,6 as Dok1, MPRGlava.BrRacuna as BrDok,MprGlava.Datum as Datum, cast(CONVERT(varchar,MprGlava.Datum,101)as DateTime) as Datum1, 0 as ulaz, MPRStavke.Kolicina as Izlaz, MPRStavke.NC, MPRStavke.MPC, 0 As Saldo, MPRGlava.ID " & _
                    "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & _
                    "WHERE (MPRGlava.MT = @MT) AND (MPRStavke.IDArtikla = @IDArtikla)and cast(CONVERT(varchar,MprGlava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,MprGlava.Datum,108)as DateTime) >= @Od and cast(CONVERT(varchar,MprGlava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,MprGlava.Datum,108)as DateTime) <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,RacuniG.Godina,  'RAČUN - KASA' as Dok,7 as Dok1, RacuniG.BrRacuna as BrDok,RacuniG.Datum as Datum, cast(CONVERT(varchar,RacuniG.Datum,101)as DateTime) as Datum1, 0 as ulaz, RacuniS.Kolicina as Izlaz, RacuniS.NC, RacuniS.MPC, 0 As Saldo, RacuniG.ID " & _
                    "FROM RacuniG INNER JOIN RacuniS ON RacuniG.ID = RacuniS.ID " & _
                    "WHERE (RacuniG.MT = @MT) AND (RacuniS.IDArtikla = @IDArtikla)and cast(CONVERT(varchar,RacuniG.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,RacuniG.Datum,108)as DateTime) >= @Od and cast(CONVERT(varchar,RacuniG.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,RacuniG.Datum,108)as DateTime) <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,OtpisG.Godina,  'OTPIS ROBE' as Dok,8 as Dok1, OtpisG.BrojOtpisa as BrDok,OtpisG.DatumZaklj as Datum, cast(CONVERT(varchar,OtpisG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID " & _
                    "FROM OtpisG INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
                    "WHERE (OtpisG.Zakljuceno=1 ) AND (OtpisG.MT = @MT) AND (OtpisS.IDArtikla = @IDArtikla)and OtpisG.DatumZaklj >= @Od and OtpisG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,OtpisG.Godina,  'OTPIS ROBE - STORNO' as Dok,9 as Dok1, OtpisG.BrojOtpisa as BrDok,OtpisG.DatumStorno as Datum, cast(CONVERT(varchar,OtpisG.DatumStorno,101)as DateTime) as Datum1, 0 as ulaz, -OtpisS.Kolicina as Izlaz, OtpisS.NC, OtpisS.MPC, 0 As Saldo, OtpisG.ID " & _
                    "FROM OtpisG INNER JOIN OtpisS ON OtpisG.ID = OtpisS.IDGlave " & _
                    "WHERE (OtpisG.Zakljuceno=1) AND (OtpisG.Storno=1) AND (OtpisG.MT = @MT) AND (OtpisS.IDArtikla = @IDArtikla)and OtpisG.DatumStorno >= @Od and OtpisG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,PovratG.Godina,  'POVRAT ROBE' as Dok,10 as Dok1, PovratG.BrojPovrata as BrDok,PovratG.DatumZaklj as Datum, cast(CONVERT(varchar,PovratG.DatumZaklj,101)as DateTime) as Datum1, -PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID " & _
                    "FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
                    "WHERE (PovratG.Zakljuceno=1 ) AND (PovratG.MT = @MT) AND (PovratS.IDArtikla = @IDArtikla)and PovratG.DatumZaklj >= @Od and PovratG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,PovratG.Godina,  'POVRAT ROBE - STORNO' as Dok,11 as Dok1, PovratG.BrojPovrata as BrDok,PovratG.DatumStorno as Datum, cast(CONVERT(varchar,PovratG.DatumStorno,101)as DateTime) as Datum1, PovratS.Kolicina as ulaz, 0 as Izlaz, PovratS.NC, PovratS.MPC, 0 As Saldo, PovratG.ID " & _
                    "FROM PovratG INNER JOIN PovratS ON PovratG.ID = PovratS.IDGlave " & _
                    "WHERE (PovratG.Zakljuceno=1) AND (PovratG.Storno=1) AND (PovratG.MT = @MT) AND (PovratS.IDArtikla = @IDArtikla)and PovratG.DatumStorno >= @Od and PovratG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 0 as Ident,PrimkeG.Godina,  'PRIMKA' as Dok,12 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumZaklj as Datum, cast(CONVERT(varchar,PrimkeG.DatumZaklj,101)as DateTime) as Datum1, PrimkeS.Kolicina as ulaz, 0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID " & _
                    "FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
                    "WHERE (PrimkeG.Zakljuceno=1 ) AND (PrimkeG.MT = @MT) AND (PrimkeS.IDArtikla = @IDArtikla)and PrimkeG.DatumZaklj >= @Od and PrimkeG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,PrimkeG.Godina,  'PRIMKA - STORNO' as Dok,13 as Dok1, PrimkeG.BrojPrimke as BrDok,PrimkeG.DatumStorno as Datum, cast(CONVERT(varchar,PrimkeG.DatumStorno,101)as DateTime) as Datum1, -PrimkeS.Kolicina as ulaz, 0 as Izlaz, PrimkeS.NC, PrimkeS.MPC, 0 As Saldo, PrimkeG.ID " & _
                    "FROM PrimkeG INNER JOIN PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave " & _
                    "WHERE (PrimkeG.Zakljuceno=1) AND (PrimkeG.Storno=1) AND (PrimkeG.MT = @MT) AND (PrimkeS.IDArtikla = @IDArtikla)and PrimkeG.DatumStorno >= @Od and PrimkeG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 0 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA' as Dok,14 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumZaklj as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumZaklj,101)as DateTime) as Datum1, ProizvodnjaS.Kolicina as ulaz, 0 as Izlaz, ProizvodnjaS.NC as NC, ProizvodnjaS.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
                    "FROM ProizvodnjaG INNER JOIN ProizvodnjaS ON ProizvodnjaG.ID = ProizvodnjaS.IDGlave " & _
                    "WHERE (ProizvodnjaG.Zakljuceno=1 ) AND (ProizvodnjaG.MT = @MT) AND (ProizvodnjaS.IDArtikla = @IDArtikla)and ProizvodnjaG.DatumZaklj >= @Od and ProizvodnjaG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA - STORNO' as Dok,15 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumStorno as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumStorno,101)as DateTime) as Datum1, -ProizvodnjaS.Kolicina as ulaz, 0 as Izlaz, ProizvodnjaS.NC as NC, ProizvodnjaS.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
                    "FROM ProizvodnjaG INNER JOIN ProizvodnjaS ON ProizvodnjaG.ID = ProizvodnjaS.IDGlave " & _
                    "WHERE (ProizvodnjaG.Zakljuceno=1) AND (ProizvodnjaG.Storno=1) and (ProizvodnjaG.MT = @MT) AND (ProizvodnjaS.IDArtikla = @IDArtikla)and ProizvodnjaG.DatumStorno >= @Od and ProizvodnjaG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA' as Dok,16 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumZaklj as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, (ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Izlaz, ProizvodnjaN.NC, ProizvodnjaN.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
                    "FROM ProizvodnjaG INNER JOIN ProizvodnjaN ON ProizvodnjaG.ID = ProizvodnjaN.ID " & _
                    "WHERE (ProizvodnjaG.Zakljuceno=1 ) AND (ProizvodnjaG.MT = @MT) AND (ProizvodnjaN.IDSastojka = @IDArtikla)and ProizvodnjaG.DatumZaklj >= @Od and ProizvodnjaG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,ProizvodnjaG.Godina,  'SASTAVNICA - STORNO' as Dok,17 as Dok1, ProizvodnjaG.BrojProizvodnje as BrDok,ProizvodnjaG.DatumStorno as Datum, cast(CONVERT(varchar,ProizvodnjaG.DatumStorno,101)as DateTime) as Datum1, 0 as ulaz, -(ProizvodnjaN.Kolicina*ProizvodnjaN.NormativNetto) as Izlaz, ProizvodnjaN.NC, ProizvodnjaN.MPC, 0 As Saldo, ProizvodnjaG.ID " & _
                    "FROM ProizvodnjaG INNER JOIN ProizvodnjaN ON ProizvodnjaG.ID = ProizvodnjaN.ID " & _
                    "WHERE (ProizvodnjaG.Zakljuceno=1) AND (ProizvodnjaG.Storno=1) and (ProizvodnjaG.MT = @MT) AND (ProizvodnjaN.IDSastojka = @IDArtikla)and ProizvodnjaG.DatumStorno >= @Od and ProizvodnjaG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,MPRGlava.Godina,  'RAČUN - KASA' as Dok,18 as Dok1, MPRGlava.BrRacuna as BrDok,MprGlava.Datum as Datum, cast(CONVERT(varchar,MprGlava.Datum,101)as DateTime) as Datum1, 0 as ulaz, MPRNorm.Kolicina * MPRNorm.Normativ as Izlaz, MPRNorm.NC, 0 as MPC, 0 As Saldo, MPRGlava.ID " & _
                    "FROM MPRGlava INNER JOIN MPRNorm ON MPRGlava.ID = MPRNorm.ID " & _
                    "WHERE (MPRGlava.MT = @MT) AND (MPRNorm.IDSastojka = @IDArtikla)and MPRGlava.Datum >= @Od and MPRGlava.Datum <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,RacuniG.Godina,  'RAČUN - KASA' as Dok,19 as Dok1, RacuniG.BrRacuna as BrDok,RacuniG.Datum as Datum, cast(CONVERT(varchar,RacuniG.Datum,101)as DateTime) as Datum1, 0 as ulaz, RacuniN.Kolicina * RacuniN.Normativ as Izlaz, RacuniN.NC, 0 as MPC, 0 As Saldo, RacuniG.ID " & _
                    "FROM RacuniG INNER JOIN RacuniN ON RacuniG.ID = RacuniN.ID " & _
                    "WHERE (RacuniG.MT = @MT) AND (RacuniN.IDSastojka = @IDArtikla)and RacuniG.Datum >= @Od and RacuniG.Datum <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,OtpremnicaG.Godina,  'VELEPRODAJNI RAČUN' as Dok,20 as Dok1, OtpremnicaG.Broj as BrDok,OtpremnicaG.DatumZaklj as Datum, cast(CONVERT(varchar,OtpremnicaG.DatumZaklj,101)as DateTime) as Datum1, 0 as ulaz, OtpremnicaS.Kolicina as Izlaz, OtpremnicaS.NC, OtpremnicaS.MPC as MPC, 0 As Saldo, OtpremnicaG.ID " & _
                    "FROM OtpremnicaG INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID " & _
                    "WHERE (OtpremnicaG.Zakljuceno=1 ) AND (OtpremnicaG.MT = @MT) AND (OtpremnicaS.IDArtikla = @IDArtikla)and OtpremnicaG.DatumZaklj >= @Od and OtpremnicaG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,OtpremnicaG.Godina,  'VELEPRODAJNI RAČUN - STORNO' as Dok,21 as Dok1, OtpremnicaG.Broj as BrDok,OtpremnicaG.DatumStorno as Datum, cast(CONVERT(varchar,OtpremnicaG.DatumStorno,101)as DateTime) as datum1, 0 as ulaz, -OtpremnicaS.Kolicina as Izlaz, OtpremnicaS.NC, OtpremnicaS.MPC as MPC, 0 As Saldo, OtpremnicaG.ID " & _
                    "FROM OtpremnicaG INNER JOIN OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID " & _
                    "WHERE (OtpremnicaG.Zakljuceno=1) AND (OtpremnicaG.Storno=1) and (OtpremnicaG.MT = @MT) AND (OtpremnicaS.IDArtikla = @IDArtikla)and OtpremnicaG.DatumStorno >= @Od and OtpremnicaG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 0 as Ident, InventuraG.Godina, 'INVENTURA USKLAĐENJE' as Dok,22 as Dok1, InventuraG.BrInventure as BrDok,InventuraG.DatumZaklj as Datum, " & _
                    "cast(CONVERT(varchar,InventuraG.DatumZaklj,101)as DateTime) as Datum1, InventuraS.KolicinaPoslije as Ulaz, 0 AS Izlaz, " & _
                    "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
                    "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID " & _
                    "WHERE (InventuraG.MT = @MT) AND InventuraG.Zakljuceno=1 and VrstaInventure=0 And (InventuraS.IDArtikla = @IDArtikla) " & _
                    "and InventuraG.DatumZaklj >= @Od and InventuraG.DatumZaklj <= @Do " & _
                    "UNION ALL SELECT 0 as Ident,InventuraG.Godina, 'INVENTURA USKLAĐENJE - STORNO' as Dok,23 as Dok1, InventuraG.BrInventure as BrDok," & _
                    "InventuraG.DatumStorno as Datum, cast(CONVERT(varchar,InventuraG.DatumStorno,101)as DateTime) as Datum1, -InventuraS.KolicinaPoslije as Ulaz, 0 AS Izlaz, " & _
                    "InventuraS.NC,  InventuraS.MPC, 0 As Saldo, InventuraG.ID " & _
                    "FROM InventuraG INNER JOIN InventuraS ON InventuraG.ID = InventuraS.ID" & _
                    " WHERE (InventuraG.Zakljuceno=1) and (InventuraG.Storno=1) AND VrstaInventure=0 and (InventuraG.MT = @MT) And (InventuraS.IDArtikla = @IDArtikla) " & _
                    "and InventuraG.DatumStorno >= @Od and InventuraG.DatumStorno <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,H_Glava.Godina,  'RAČUN - KASA HOTEL' as Dok,24 as Dok1, H_Glava.BrRacuna as BrDok,H_Glava.Datum as Datum, cast(CONVERT(varchar,H_Glava.Datum,101)as DateTime) as Datum1, 0 as ulaz, H_Stavke.Kolicina as Izlaz, H_Stavke.NC, H_Stavke.MPC, 0 As Saldo, H_Glava.ID " & _
                    "FROM H_Glava INNER JOIN H_Stavke ON H_Glava.ID = H_Stavke.ID " & _
                    "WHERE (H_Glava.MT = @MT) AND (H_Stavke.IDArtikla = @IDArtikla)and cast(CONVERT(varchar,H_Glava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,H_Glava.Datum,108)as DateTime) >= @Od and cast(CONVERT(varchar,H_Glava.DatumRacuna,101)as DateTime) + cast(CONVERT(varchar,H_Glava.Datum,108)as DateTime) <= @Do " & _
                    "UNION ALL SELECT 1 as Ident,H_Glava.Godina,  'RAČUN - KASA HOTEL' as Dok,25 as Dok1, H_Glava.BrRacuna as BrDok,H_Glava.Datum as Datum, cast(CONVERT(varchar,H_Glava.Datum,101)as DateTime) as Datum1, 0 as ulaz, H_Norm.Kolicina * H_Norm.Normativ as Izlaz, H_Norm.NC, 0 as MPC, 0 As Saldo, H_Glava.ID " & _
                    "FROM H_Glava INNER JOIN H_Norm ON H_Glava.ID = H_Norm.ID " & _
                    "WHERE (H_Glava.MT = @MT) AND (H_Norm.IDSastojka = @IDArtikla)and H_Glava.Datum >= @Od and H_Glava.Datum <= @Do " &
                    ") x Order by " & IIf(chkZbirniPrikaz.Checked, "Datum1, Dok, Ident", "Datum, Ident"), myConnection)
            ' SelectedValue is the MT column because Load sets ValueMember to MT. The same @MT
            ' matches the sending location (Otpremno) for inter-warehouse issues and the receiving
            ' location (Dopremno) for inter-warehouse receipts.
            cmdKartica.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
            ' The article is matched as IDArtikla in item rows and as IDSastojka in normative
            ' rows. A produced article therefore enters with its ProizvodnjaS quantity, and an
            ' ingredient leaves with Kolicina times NormativNetto; for example, 5 made with a norm
            ' of 0.2 gives 1 out.
            cmdKartica.Parameters.AddWithValue("@IDArtikla", CLng(nudIDArtikla.Value))
            ' The cash register item branches compare @Od and @Do against the date of DatumRacuna
            ' combined with the time of Datum (style 108). Their normative branches and all other
            ' kinds compare the stored date column directly.
            cmdKartica.Parameters.AddWithValue("@Od", DateSerial(CInt(nudGodina.Value), 1, 1))
            ' @Do is the last second of the year: for year Y, 1 January of Y+1 minus one second
            ' gives 31 December 23:59:59, so documents stamped at any time on the last day are
            ' included.
            cmdKartica.Parameters.AddWithValue("@Do", DateSerial(CInt(nudGodina.Value), 12, 31).AddDays(1).AddSeconds(-1))
            ' A CommandTimeout of 0 lets the query run without a time limit, since it scans every
            ' document table for the whole year.
            cmdKartica.CommandTimeout = 0
            Dim dtDokumenti As New DataTable
            ' In detailed view the rows come by Datum, then Ident. At the same timestamp, Ident 0
            ' rows precede Ident 1 rows, and both precede inventory rows 9 and 10, so an inventory
            ' resets the balance after the other documents of that moment. In summary view the
            ' rows sort by day, then document text, then Ident, which keeps the rows of one kind
            ' on one day adjacent for merging.
            dtDokumenti.Load(cmdKartica.ExecuteReader())

            ' The new table replaces the one btnIspis_Click prints. Its column order must match
            ' the Rows.Add call in the loop, which passes values by position.
            myDataTableSkl = New DataTable("SkladisnaKartica")
            myDataTableSkl.Columns.Add("Datum1", GetType(Date))
            myDataTableSkl.Columns.Add("Ident", GetType(Integer))
            myDataTableSkl.Columns.Add("Datum", GetType(Date))
            myDataTableSkl.Columns.Add("Dokument", GetType(String))
            myDataTableSkl.Columns.Add("Broj", GetType(String))
            myDataTableSkl.Columns.Add("Ulaz", GetType(Decimal))
            myDataTableSkl.Columns.Add("Izlaz", GetType(Decimal))
            myDataTableSkl.Columns.Add("NC", GetType(Decimal))
            myDataTableSkl.Columns.Add("MPC", GetType(Decimal))
            myDataTableSkl.Columns.Add("Saldo", GetType(Decimal))
            myDataTableSkl.Columns.Add("NV", GetType(Decimal))

            ' Only the selected year is read, so the balance starts at 0 on the first row. Earlier
            ' stock enters the card only through an inventory row, which sets the balance
            ' outright.
            Dim Saldo As Decimal = 0
            Dim UkupnoUlaz As Decimal = 0
            Dim UkupnoIzlaz As Decimal = 0
            Dim zadnjiRed As DataRow = Nothing
            For Each red As DataRow In dtDokumenti.Rows
                Dim Ident As Integer = red("Ident")
                ' A NULL quantity counts as 0.
                Dim Ulaz As Decimal = IIf(IsDBNull(red("Ulaz")), 0, red("Ulaz"))
                Dim Izlaz As Decimal = IIf(IsDBNull(red("Izlaz")), 0, red("Izlaz"))
                ' Example: with Saldo 7 and an inventory row counted at 5 (KolicinaPoslije 5,
                ' KolicinaPrije 7), Saldo becomes 5. The row's Ulaz and Izlaz are not added to the
                ' totals.
                If Ident = 9 Then
                    Saldo = Ulaz
                ElseIf Ident = 10 Then
                    ' The storno row carries -KolicinaPoslije as Ulaz and KolicinaPrije as Izlaz,
                    ' so the balance moves by KolicinaPrije minus KolicinaPoslije. Continuing the
                    ' example, 5 + (-5) + 7 gives 7 again when nothing moved in between.
                    Saldo = Saldo + Ulaz + Izlaz
                Else
                    ' Example: Saldo 10 and a sale of 3 give 7. A storno of that sale has Izlaz -3
                    ' and gives 10 again. Because the totals also take the negative value, a
                    ' document and its storno cancel in UkupnoIzlaz as well.
                    Saldo = Saldo + Ulaz - Izlaz
                    UkupnoUlaz += Ulaz
                    UkupnoIzlaz += Izlaz
                End If
                ' The NV of each row is Saldo times this row's NC, so the value follows the
                ' purchase price of the latest document rather than an average.
                Dim NC As Decimal = IIf(IsDBNull(red("NC")), 0, red("NC"))
                Dim MPC As Decimal = IIf(IsDBNull(red("MPC")), 0, red("MPC"))
                ' Rows merge only in summary view, never for inventory rows, and only when the
                ' document text and the day match the row added last. Several branches share the
                ' text RAČUN - KASA, so on one day the article's cash sales and its use as an
                ' ingredient on bills end up in one row.
                If chkZbirniPrikaz.Checked AndAlso zadnjiRed IsNot Nothing AndAlso Ident <> 9 AndAlso Ident <> 10 _
                   AndAlso zadnjiRed("Dokument") = red("Dok") AndAlso zadnjiRed("Datum1") = red("Datum1") Then
                    ' Example: two sales of 2 and 3 on one day, starting from Saldo 10, give one
                    ' row with Izlaz 5 and Saldo 5. NV uses the last merged row's NC, while the
                    ' shown NC, MPC, Ident, Datum and Broj stay those of the first row.
                    zadnjiRed("Ulaz") += Ulaz
                    zadnjiRed("Izlaz") += Izlaz
                    zadnjiRed("Saldo") = Saldo
                    zadnjiRed("NV") = Saldo * NC
                    Continue For
                End If
                ' DataRowCollection.Add returns the new row, which becomes the merge target for
                ' the next row and supplies the final MPC. BrDok is turned into text for the
                ' String column.
                zadnjiRed = myDataTableSkl.Rows.Add(red("Datum1"), Ident, red("Datum"), red("Dok"), "" & red("BrDok"), Ulaz, Izlaz, NC, MPC, Saldo, Saldo * NC)
            Next

            ' With AutoGenerateColumns off, the grid shows only its designer columns, such as the
            ' NV column that Load shows or hides, rather than adding one per table column.
            DataGridView1.AutoGenerateColumns = False
            DataGridView1.DataSource = myDataTableSkl
            ' The inflow and outflow totals leave out Ident 9 and 10 rows, while nudStanje shows
            ' the balance after the last row, inventories included.
            nudUlaz.Value = UkupnoUlaz
            nudIzlaz.Value = UkupnoIzlaz
            nudStanje.Value = Saldo
            ' nudMPC takes the MPC of the last displayed row, which in summary view is that of the
            ' first document in the last merged group. With no rows, it keeps its earlier value.
            If zadnjiRed IsNot Nothing Then nudMPC.Value = zadnjiRed("MPC")
        Catch exc As Exception
            ' On any error the grid stays unbound and the totals keep their earlier values.
            ' myDataTableSkl may already hold the new, partly filled table.
            modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub
    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
    End Sub
    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus to the next control, just as Tab does.
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub
    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub
    ''' <summary>
    ''' Prints myDataTableSkl as it is in the frmCR viewer, passing headings, company details and
    ''' the article and location as report parameters.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' Errors from the busy indicator are swallowed so they cannot stop the printing.
            poruka_radim(False, "", "")
            ' DoEvents lets pending window messages run, so the screen can update before the
            ' report is built.
            Application.DoEvents()
        Catch ex As Exception

        End Try

        Try
            Dim obSkladisnaKarticaFIN As rptSkladisnaKartica
            Dim obSkladisnaKarticaFIN2 As rptSkladisnaKartica2


            'Za kolone neto cijena i vrijednost stavu settings 1 ili 0
            If GetSetting("Bratenex", "OM", "FinStanjeNaSklKartici", "0") = "0" Then

                ' Only the stored value 0, or a missing setting, picks rptSkladisnaKartica; any
                ' other value, such as 1 or 2, picks rptSkladisnaKartica2 with the NV column. Load
                ' shows the NV grid column only for 1, so with 2 the grid hides NV while the
                ' printout still has it.
                obSkladisnaKarticaFIN = New rptSkladisnaKartica

                ' The report prints whatever rows myDataTableSkl holds at this moment. Nothing in
                ' this handler reloads it.
                obSkladisnaKarticaFIN.SetDataSource(myDataTableSkl)
                frmCR.CrystalReportViewer1.ReportSource = obSkladisnaKarticaFIN
                ' Parameter names must match each report's own definitions. The two reports
                ' differ, for example mDok/mBr here against mDokument/mBroj below.
                obSkladisnaKarticaFIN.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                obSkladisnaKarticaFIN.SetParameterValue("mDatum", ml_string(445, "Datum"))
                obSkladisnaKarticaFIN.SetParameterValue("mDok", ml_string(1484, "Dokument"))
                obSkladisnaKarticaFIN.SetParameterValue("mBr", ml_string(443, "Broj"))
                obSkladisnaKarticaFIN.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
                obSkladisnaKarticaFIN.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
                obSkladisnaKarticaFIN.SetParameterValue("mNC", ml_string(117, "NC"))
                obSkladisnaKarticaFIN.SetParameterValue("mMPC", ml_string(118, "MPC"))
                obSkladisnaKarticaFIN.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
                ' These captions say inventories are left out of the totals, which matches
                ' btnPrikazi_Click leaving Ident 9 and 10 rows out of nudUlaz and nudIzlaz.
                obSkladisnaKarticaFIN.SetParameterValue("mUkupnoUlazi", ml_string(6797, "Ukupno ulazi (bez inventure:)"))

                obSkladisnaKarticaFIN.SetParameterValue("mUkupnoIzlazi", ml_string(6798, "Ukupno izlazi (bez inventure:)"))
                obSkladisnaKarticaFIN.SetParameterValue("NaslovDokumenta", ml_string(6799, "SKLADIŠNA KARTICA ARTIKLA"))

                obSkladisnaKarticaFIN.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                obSkladisnaKarticaFIN.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                obSkladisnaKarticaFIN.SetParameterValue("Tel", mTelefon)
                obSkladisnaKarticaFIN.SetParameterValue("Fax", mFax)
                obSkladisnaKarticaFIN.SetParameterValue("Ziro", mZiro)
                ' The MB parameter gets mOIB, and mMB below gets the OIB caption.
                obSkladisnaKarticaFIN.SetParameterValue("MB", mOIB)
                obSkladisnaKarticaFIN.SetParameterValue("mTel", ml_string(89, "Telefon:"))

                obSkladisnaKarticaFIN.SetParameterValue("mFax", ml_string(23, "Fax:"))
                obSkladisnaKarticaFIN.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                obSkladisnaKarticaFIN.SetParameterValue("mMB", ml_string(15, "OIB:"))
                ' MT and NazivArtikla are read from the controls at print time, independently of
                ' when myDataTableSkl was filled.
                obSkladisnaKarticaFIN.SetParameterValue("MT", cboMT.Text)
                obSkladisnaKarticaFIN.SetParameterValue("NazivArtikla", lblNazivArtikla.Text)
                ' The footer reads " SmartOffice Ver:" followed by Major.Minor.Build (revision
                ' left out), computer name, user name and the current time as dd.MM.yyyy HH:mm:ss.
                obSkladisnaKarticaFIN.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            Else
                ' The second report takes the same values under its own parameter names, plus mNV
                ' for the value column.
                obSkladisnaKarticaFIN2 = New rptSkladisnaKartica2
                obSkladisnaKarticaFIN2.SetDataSource(myDataTableSkl)
                frmCR.CrystalReportViewer1.ReportSource = obSkladisnaKarticaFIN2
                obSkladisnaKarticaFIN2.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mDatum", ml_string(445, "Datum"))
                obSkladisnaKarticaFIN2.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
                obSkladisnaKarticaFIN2.SetParameterValue("mBroj", ml_string(443, "Broj"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUlaz", ml_string(2707, "Ulaz"))
                obSkladisnaKarticaFIN2.SetParameterValue("mIzlaz", ml_string(2708, "Izlaz"))
                obSkladisnaKarticaFIN2.SetParameterValue("mNC", ml_string(117, "NC"))
                obSkladisnaKarticaFIN2.SetParameterValue("mMPC", ml_string(118, "MPC"))
                obSkladisnaKarticaFIN2.SetParameterValue("mSaldo", ml_string(1141, "Saldo"))
                obSkladisnaKarticaFIN2.SetParameterValue("mNV", ml_string(2709, "NV"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUkupnoUlazi", ml_string(6797, "Ukupno ulazi (bez inventure:)"))
                obSkladisnaKarticaFIN2.SetParameterValue("mUkupnoIzlazi", ml_string(6798, "Ukupno izlazi (bez inventure:)"))
                obSkladisnaKarticaFIN2.SetParameterValue("NaslovDokumenta", ml_string(6799, "SKLADIŠNA KARTICA ARTIKLA"))
                obSkladisnaKarticaFIN2.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                obSkladisnaKarticaFIN2.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                obSkladisnaKarticaFIN2.SetParameterValue("Tel", mTelefon)
                obSkladisnaKarticaFIN2.SetParameterValue("Fax", mFax)
                obSkladisnaKarticaFIN2.SetParameterValue("Ziro", mZiro)
                obSkladisnaKarticaFIN2.SetParameterValue("MB", mOIB)
                obSkladisnaKarticaFIN2.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mFax", ml_string(23, "Fax:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                obSkladisnaKarticaFIN2.SetParameterValue("mMB", ml_string(15, "OIB:"))
                obSkladisnaKarticaFIN2.SetParameterValue("MT", cboMT.Text)
                obSkladisnaKarticaFIN2.SetParameterValue("NazivArtikla", lblNazivArtikla.Text)
                obSkladisnaKarticaFIN2.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            End If

            ' Show opens the viewer without waiting for it to close, so poruka_radim(True) runs
            ' right after.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch exc As Exception
            ' The error path calls poruka_radim(True) before the message, as the success path does
            ' after showing the viewer.
            poruka_radim(True, "", "")
            modSmartOffice.Poruka(ml_string(3334, "GREŠKA - ") & exc.Message)
        End Try

    End Sub
    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selecting the whole year on focus lets a typed year replace the old one.
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub
    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(ChrW(Keys.Tab))
        End If
    End Sub
    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
    End Sub
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
    End Sub
    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick
    End Sub
    ''' <summary>
    ''' Clicking the header of a bound column can re-sort the rows, which then no longer follow the
    ''' order in which the balance was computed.
    ''' </summary>
    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' Once any column header is clicked, the saldo note becomes visible and nothing here hides
        ' it again.
        lblNapomenaSaldo.Visible = True
    End Sub
    ''' <summary>
    ''' Because btnPrikazi_Click clears the grid before its checks, toggling without an article or
    ''' location simply empties the grid.
    ''' </summary>
    Private Sub chkZbirniPrikaz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkZbirniPrikaz.CheckedChanged
        ' Toggling the summary view reruns the display immediately.
        btnPrikazi_Click(sender, e)
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' This replaces the DevExpress localizer for the whole application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged

    End Sub

    ''' <summary>
    ''' Overwrites both quantities of one InventuraS row for the current article with the entered
    ''' number. Load hides this button after a fixed cutoff date.
    ''' </summary>
    Private Sub btnPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPS.Click
        ' Cancelling the dialog returns an empty string, which fails IsNumeric and exits.
        Dim PS As String = InputBox("Početno stanje ?", "Promjena početnog stanja")

        ' IsNumeric follows the current culture, so a comma decimal such as "12,5" passes the
        ' check.
        If Not IsNumeric(PS) Then
            Exit Sub
        Else
            Dim vpcNovo As String = ""
            Dim kolicinaPS As String = CDec(PS).ToString(System.Globalization.CultureInfo.InvariantCulture)

            ' The value is written with a dot decimal for the SQL literal, for example "12,5" becomes 12.5.
            ' The before and after quantities both get the same value. Only the row with this
            ' fixed id and the current article is touched.
            vpcNovo = ("update Inventuras set kolicinaprije=" & kolicinaPS & ", kolicinaposlije= " & kolicinaPS & " where id=11700000000000 and idartikla=" & nudIDArtikla.Value)


            ' The command runs on the shared myConnection, which must already be open.
            Dim cmd As New SqlClient.SqlCommand(vpcNovo, myConnection)
            ' The grid is not refreshed afterwards; btnPrikazi_Click has to run again to show the
            ' new quantities.
            cmd.ExecuteNonQuery()

            ' "OK" is shown no matter how many rows the update matched.
            moj_msgbox("OK", "Ispravak PS", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        End If

    End Sub


End Class
