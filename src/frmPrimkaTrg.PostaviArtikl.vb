' Handles keyboard navigation and article entry on the receipt form. In most fields Enter is
' turned into a Tab, so the operator moves forward through the tab order. Pressing Enter in the
' EAN box either resolves the typed barcode through the EAN table or, when the box is empty, opens
' the frmFindPLU search; both paths pass the chosen article to PostaviArtikl. PostaviArtikl fills
' in the name and barcode, then calls ZadnjaKalkulacija, which loads the latest pricing record for
' the article at the location in cboMT into the price fields. cboMT and dtpDatum feed every
' lookup, so they must be set before an article is entered.
Imports DevExpress.XtraEditors
Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Prazni()

        Dim sSQLPRIKAZ As String = ""
        ' The grid is rebound to the item column set filtered on IDGlave = -1, and Iznos is
        ' computed per row as Kolicina * MPC, so a row with 3 pieces at an MPC of 10 shows 30.
        sSQLPRIKAZ = "SELECT PrimkeS.IDGlave, PrimkeS.BrStavke, PrimkeS.IDArtikla, Artikli.Naziv, PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVID, PrimkeS.PDVStopa, PrimkeS.PDVIznos, PrimkeS.Ambalaza, PrimkeS.MPC, " & _
             " PrimkeS.Kolicina * PrimkeS.MPC AS Iznos, PrimkeS.EAN " & _
             " FROM Artikli RIGHT JOIN PrimkeS ON Artikli.ID = PrimkeS.IDArtikla " & _
             "WHERE PrimkeS.IDGlave = -1 ORDER BY PrimkeS.BrStavke"
        Me.dgvPrimke.DataSource = modSmartOffice.SelectResult(sSQLPRIKAZ, Nothing, True)
        ' The next item number is the grid's row count plus one, so an empty grid gives 1.
        nudRB.Value = dgvPrimke.RowCount + 1
        nudIDArtikla.Value = 0
        txtEAN.Text = ""
        lblNazivArtikla.Text = ""
        nudKolicina.Value = 0

        lblStatusDok.Visible = False
        txtEAN.Enabled = (True)

        txtDokument.Clear()

        nudIDArtikla.Value = 0

        lblStatusDok.Visible = False

        ' Clearing the current cell leaves no grid row selected before focus returns to cboMT.
        dgvPrimke.CurrentCell = Nothing
        cboMT.Focus()
    End Sub


    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus

        ' Selecting the whole text lets a typed number replace the old one instead of being
        ' inserted into it.
        nudBroj.Select(0, Len(nudBroj.Text))
        Call NovaStavka()
    End Sub


    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' SendKeys turns Enter into Tab so focus follows the form's tab order; the other
            ' KeyDown handlers here use the same pattern.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus

        ' The header is loaded before its items each time the number field loses focus.
        Call PrikaziPrimku()
        Call PrikaziStavke()

    End Sub

    Private Sub cboDobavljac_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.DropDown

    End Sub

    Private Sub cboDobavljac_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.GotFocus

    End Sub

    Private Sub cboDobavljac_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDobavljac.KeyDown

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cboDobavljac_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
        Exit Sub

    End Sub

    Private Sub cboDobavljac_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.SelectedIndexChanged

    End Sub

    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.GotFocus

    End Sub

    Private Sub txtDokument_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.LostFocus

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus

    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' The name label is cleared first so a failed lookup leaves no stale article name on
            ' screen.
            lblNazivArtikla.Text = ""
            If Not txtEAN.Text = "" Then
                Try

                    ' Single quotes are doubled so the scanned text stays inside the SQL string
                    ' literal.
                    Dim mEANTable As DataTable = modSmartOffice.SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)
                    ' On an unknown barcode the handler stops after the message, and nudIDArtikla
                    ' keeps whatever article it held before.
                    If mEANTable.Rows.Count = 0 Then
                        mEANTable = Nothing

                        modSmartOffice.Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))

                        Exit Sub
                    End If

                    ' If the same barcode is stored more than once, only the first returned row's
                    ' IDArtikla is used.
                    nudIDArtikla.Value = mEANTable.Rows(0)("IDArtikla")
                    PostaviArtikl(nudIDArtikla.Value)


                Catch greska As Exception
                    modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & greska.Message)
                End Try
            Else

                ' With an empty EAN box the handler switches to search mode, and the document date
                ' decides the third filter: on or after the DateSerial cut-off it passes 999,
                ' before it 93.
                If dtpDatum.Value >= DateSerial(2014, 1, 1) Then
                    ' The six preset fields on frmFindPLU receive the same values that are passed
                    ' to FindPLU below.
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 999
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    ' When the registry setting ArtikliDobavDok is "1", the supplier selected in
                    ' cboDobavljac is passed as the fourth argument; otherwise 0 is passed.
                    If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, cboDobavljac.SelectedValue, 999, 999, 999, 0, False, 999, Nothing)
                    Else
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                    End If

                Else
                    'koristi se cijela grupa 93
                    frmFindPLU.nud0.Value = 9
                    frmFindPLU.nud1.Value = 96
                    frmFindPLU.nud2.Value = 93
                    frmFindPLU.nud3.Value = 999
                    frmFindPLU.nud4.Value = 999
                    frmFindPLU.nud5.Value = 999
                    If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, cboDobavljac.SelectedValue, 999, 999, 999, 0, False, 999, Nothing)
                    Else
                        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 93, 0, 999, 999, 999, 0, False, 999, Nothing)
                    End If
                End If

                ' A result of 0 from FindPLU ends the handler without loading an article.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If
                PostaviArtikl(nudIDArtikla.Value)
            End If
        End If
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub NumericUpDown1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.GotFocus

        nudKolicina.Select(0, Len(nudKolicina.Text))

    End Sub

    Private Sub nudKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudKolicina.KeyDown

        If e.KeyCode = Keys.Enter Then

            btnSpremi.Focus()

        End If

    End Sub

    Private Sub NumericUpDown1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudKolicina.LostFocus
        Exit Sub

    End Sub

    ''' <summary>
    ''' The queries read nudIDArtikla.Value rather than the ID argument, so both callers set that
    ''' control before calling.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)

        Try

            Dim mArtiklTable As DataTable = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' The Sifra is appended in brackets only when it is non-empty, so Naziv "X" with Sifra
            ' "123" shows as "X ( 123 )".
            lblNazivArtikla.Text = mArtiklTable.Rows(0).Item("Naziv") & IIf((Len(mArtiklTable.Rows(0).Item("Sifra")) > 0), " ( " & mArtiklTable.Rows(0).Item("Sifra") & " )", "")

            'Prikaz poreza PDV
            Dim mPDVTable As DataTable = modSmartOffice.SelectResult("Select * from PoreziPDV where ID=" & nudPDVID.Value, Nothing, True)

            ' This lookup uses the value nudPDVID holds at this moment, which ZadnjaKalkulacija
            ' overwrites later; a missing tax row only shows an error, and processing continues.
            If mPDVTable.Rows.Count = 0 Then
                XtraMessageBox.Show(MLString.ml_string(4147, "PDV nije definiran !!!"), MLString.ml_string(4148, "Pretraga poreza"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If


            Dim mEANPostoji As Boolean = False
            'određivanje EAN kod učitavanja artikla - glavni EAN
            Dim mEANArtiklaTable As DataTable = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            ' The row flagged GlavniEAN is preferred; if no row has the flag, the first row's EAN
            ' is shown, and with no rows txtEAN keeps its current text.
            If mEANArtiklaTable.Rows.Count > 0 Then
                For mEANrb As Integer = 0 To mEANArtiklaTable.Rows.Count - 1
                    If mEANArtiklaTable.Rows(mEANrb).Item("GlavniEAN") = True Then
                        txtEAN.Text = mEANArtiklaTable.Rows(mEANrb).Item("EAN")
                        mEANPostoji = True
                        Exit For
                    Else
                        mEANPostoji = False
                    End If
                Next
                If mEANPostoji = False Then
                    txtEAN.Text = mEANArtiklaTable.Rows(0).Item("EAN")
                End If
            End If

            mEANArtiklaTable = Nothing
            mArtiklTable = Nothing
        Catch greska As Exception
            modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & greska.Message)
            ' Any error here exits before the pricing check, so neither the focus change nor the
            ' stock display runs.
            Exit Sub
        End Try

        ' Without a pricing record the EAN text is selected and refocused for a new scan;
        ' otherwise a Tab moves focus to the next field.
        If Not ZadnjaKalkulacija(nudIDArtikla.Value) Then
            XtraMessageBox.Show(MLString.ml_string(5377, "ZA ARTIKL NIJE PRONAĐENA KALKULACIJA !") & vbCrLf & MLString.ml_string(5378, "PRIMKA ZA TAJ ARTIKL NIJE MOGUĆA !"), MLString.ml_string(5379, "PROVJERA ZADNJE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Information)

            txtEAN.Select(0, Len(txtEAN.Text))
            txtEAN.Focus()

        Else
            SendKeys.Send("{TAB}")
        End If


        'prikaz zalihe na DAN DOKUMENTA
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            ' This runs whatever the pricing result is, and when TrenutnaZalihaDok is "1" it shows
            ' stock at the cboMT location as of 23:59:59 on the document day.
            Dim mZaliha As Decimal
            mZaliha = 0
            mZaliha = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)

            lblZaliha.Text = mZaliha
        End If

    End Sub
    ''' <summary>
    ''' Asks ZadnjaMpcTRG for the latest pricing source row, then branches on its VrstaDok ("Kalk",
    ''' "Zapi" or "PS") to fill the price fields and set chkKalkulacijaOK. It returns True only when
    ''' the matching header row is found; any other VrstaDok, or an early exit, leaves the default
    ''' False.
    ''' </summary>
    Private Function ZadnjaKalkulacija(ByVal mIDArtikla As Int64) As Boolean
        Dim mDatumKalk As Date

        mDatumKalk = modSmartOffice.ZBO_Datum(cboMT.SelectedValue)

        ' A non-numeric location exits with False and leaves chkKalkulacijaOK unchanged.
        If Not IsNumeric(cboMT.SelectedValue) Then
            Exit Function
        End If
        ' The check box is cleared here so it ends up ticked only after one of the branches loads
        ' the fields.
        chkKalkulacijaOK.Checked = False

        Try

            Dim mFiskalniDan As Boolean = False

            ' With no stored value, FiskalniDan defaults to "1", so the ZBO_Datum date is used.
            If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                mFiskalniDan = True
            Else
                mFiskalniDan = False
            End If

            ' Either date gets the current time appended, but the next line reformats it to
            ' 23:59:59, so only the day part affects the lookup.
            Dim mDatumUzmiKalk As Date = IIf(mFiskalniDan = True, mDatumKalk & " " & Format(Date.Now, "HH:mm:ss"), Format(dtpDatum.Value, "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))

            Dim mTableKalk As DataTable = modSmartOffice.ZadnjaMpcTRG(cboMT.SelectedValue, Format(mDatumUzmiKalk, "yyyy-MM-dd 23:59:59"), mIDArtikla)

            If mTableKalk.Rows.Count > 0 Then

                Dim mMPC_Kalk As Decimal = 0.0
                Dim mNC_Kalk As Decimal = 0.0
                Dim mPDVID_Kalk As Integer = 0
                Dim msSQLZADNJAKALK As String
                Dim mDokument As Decimal = 0

                Dim C_VrstaDok As String = ""
                Dim C_Broj As Int64 = 0
                Dim C_Godina As Int64 = 0

                ' Only the first row returned by ZadnjaMpcTRG is used.
                C_VrstaDok = mTableKalk.Rows(0).Item("VrstaDok")
                C_Broj = mTableKalk.Rows(0).Item("Broj")
                C_Godina = mTableKalk.Rows(0).Item("Godina")


                mNC_Kalk = mTableKalk.Rows(0).Item("NC")
                mMPC_Kalk = mTableKalk.Rows(0).Item("MPC")
                mPDVID_Kalk = mTableKalk.Rows(0).Item("PDVID")
                ' The Ambalaza column is held in mDokument and passed on as the packaging amount.
                mDokument = mTableKalk.Rows(0).Item("Ambalaza")

                If C_VrstaDok = "Kalk" Then
                    ' For "Kalk" the full item line is reloaded from KalkulacijeS for that Broj
                    ' and Godina at this location, restricted to headers with Zakljuceno=1 and
                    ' Storno=0, and every price field, including invoice price and discounts,
                    ' comes from that row.
                    msSQLZADNJAKALK = ("SELECT KalkulacijeG.Broj, KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, KalkulacijeS.UkupniRabat_P, KalkulacijeS.UkupniRabat_KN, KalkulacijeG.Godina, KalkulacijeS.PDV_ID, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, KalkulacijeS.NC, KalkulacijeS.FakturnaCijena, KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeG.Datum, KalkulacijeG.VrijediOd " _
                                & "FROM KalkulacijeG INNER JOIN KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID " _
                                & "WHERE KalkulacijeG.Zakljuceno=1 AND KalkulacijeG.Storno=0 and KalkulacijeG.MT = " & cboMT.SelectedValue _
                                & " AND KalkulacijeS.IDArtikla = " & mIDArtikla & "AND KalkulacijeG.Broj=" & C_Broj & " and KalkulacijeG.Godina=" & C_Godina)

                    Dim mZBOTable As DataTable = modSmartOffice.SelectResult(msSQLZADNJAKALK, Nothing, True)
                    ' When no such row exists, the function returns False and leaves the price
                    ' fields as they were.
                    If mZBOTable.Rows.Count > 0 Then

                        dtpDatumKalk.Value = mZBOTable.Rows(0).Item("VrijediOd")
                        nudGodinaKalk.Value = mZBOTable.Rows(0).Item("Godina")
                        nudBrojKalk.Value = mZBOTable.Rows(0).Item("Broj")
                        nudFakturna.Value = mZBOTable.Rows(0).Item("FakturnaCijena")
                        nudRabatP.Value = mZBOTable.Rows(0).Item("UkupniRabat_P")
                        nudRabatKN.Value = mZBOTable.Rows(0).Item("UkupniRabat_KN")

                        nudNabava.Value = mZBOTable.Rows(0).Item("NC")
                        nudMarzaP.Value = mZBOTable.Rows(0).Item("Marza_P")
                        nudMarza.Value = mZBOTable.Rows(0).Item("Marza_KN")
                        nudPDVID.Value = mZBOTable.Rows(0).Item("PDV_ID")
                        nudPDVP.Value = mZBOTable.Rows(0).Item("PDV_P")
                        nudPDV.Value = mZBOTable.Rows(0).Item("PDV_KN")
                        nudAmbalaza.Value = mZBOTable.Rows(0).Item("Ambalaza")
                        nudMPC.Value = mZBOTable.Rows(0).Item("MPC")
                        chkKalkulacijaOK.Checked = True
                        ZadnjaKalkulacija = True
                    Else
                        ZadnjaKalkulacija = False
                    End If

                    Exit Function
                End If

                If C_VrstaDok = "Zapi" Then
                    ' For "Zapi" only the date, year and number come from ZapisnikG, while the
                    ' prices come from the ZadnjaMpcTRG row.
                    msSQLZADNJAKALK = " Select ZapisnikG.RealDatumZaklj as VrijediOd,ZapisnikG.Godina,ZapisnikG.BrojZapisnika as Broj from ZapisnikG where ZapisnikG.BrojZapisnika = " & C_Broj & " and ZapisnikG.Godina = " & C_Godina & " group by ZapisnikG.RealDatumZaklj,ZapisnikG.Godina,ZapisnikG.BrojZapisnika"

                    Dim mZBOTable As DataTable = modSmartOffice.SelectResult(msSQLZADNJAKALK, Nothing, True)
                    If mZBOTable.Rows.Count > 0 Then
                        Dim ImazaPorez(3) As Decimal
                        ' IzracunajMarzuPorez derives margin and tax from the stored NC, MPC, tax
                        ' ID and packaging, and its result is read as 0 = tax percent, 1 = tax
                        ' amount, 2 = margin amount, 3 = margin percent.
                        ImazaPorez = modSmartOffice.IzracunajMarzuPorez(mNC_Kalk, mMPC_Kalk, mPDVID_Kalk, mDokument)

                        dtpDatumKalk.Value = mZBOTable.Rows(0).Item("VrijediOd")
                        nudGodinaKalk.Value = mZBOTable.Rows(0).Item("Godina")
                        nudBrojKalk.Value = mZBOTable.Rows(0).Item("Broj")
                        ' These sources carry no invoice price or discount, so those fields are
                        ' zeroed.
                        nudFakturna.Value = 0
                        nudRabatP.Value = 0
                        nudRabatKN.Value = 0
                        nudNabava.Value = mNC_Kalk
                        nudMarzaP.Value = ImazaPorez(3)
                        nudMarza.Value = ImazaPorez(2)
                        nudPDVID.Value = mPDVID_Kalk
                        nudPDVP.Value = ImazaPorez(0)
                        nudPDV.Value = ImazaPorez(1)
                        nudAmbalaza.Value = mDokument
                        nudMPC.Value = mMPC_Kalk
                        chkKalkulacijaOK.Checked = True
                        ZadnjaKalkulacija = True
                    Else
                        ZadnjaKalkulacija = False
                    End If

                    Exit Function
                End If

                If C_VrstaDok = "PS" Then
                    ' "PS" follows the same steps as "Zapi", but takes its header from InventuraG
                    ' by BrInventure.
                    msSQLZADNJAKALK = " Select InventuraG.RealDatumZaklj as VrijediOd,InventuraG.Godina,InventuraG.BrInventure as Broj from InventuraG where InventuraG.BrInventure = " & C_Broj & " and InventuraG.Godina = " & C_Godina & " group by InventuraG.RealDatumZaklj,InventuraG.Godina,InventuraG.BrInventure"

                    Dim mZBOTable As DataTable = modSmartOffice.SelectResult(msSQLZADNJAKALK, Nothing, True)
                    If mZBOTable.Rows.Count > 0 Then
                        Dim ImazaPorez(3) As Decimal
                        ImazaPorez = modSmartOffice.IzracunajMarzuPorez(mNC_Kalk, mMPC_Kalk, mPDVID_Kalk, mDokument)

                        dtpDatumKalk.Value = mZBOTable.Rows(0).Item("VrijediOd")
                        nudGodinaKalk.Value = mZBOTable.Rows(0).Item("Godina")
                        nudBrojKalk.Value = mZBOTable.Rows(0).Item("Broj")
                        nudFakturna.Value = 0
                        nudRabatP.Value = 0
                        nudRabatKN.Value = 0
                        nudNabava.Value = mNC_Kalk
                        nudMarzaP.Value = ImazaPorez(3)
                        nudMarza.Value = ImazaPorez(2)
                        nudPDVID.Value = mPDVID_Kalk
                        nudPDVP.Value = ImazaPorez(0)
                        nudPDV.Value = ImazaPorez(1)
                        nudAmbalaza.Value = mDokument
                        nudMPC.Value = mMPC_Kalk
                        chkKalkulacijaOK.Checked = True
                        ZadnjaKalkulacija = True
                    Else
                        ZadnjaKalkulacija = False
                    End If

                    Exit Function
                End If

            Else
                ' No pricing row at all means no receipt line is possible for this article.
                ZadnjaKalkulacija = False
                Exit Function
            End If


        Catch pogreska As Exception
            ' Any exception shows its message and returns False, so PostaviArtikl treats the
            ' article as having no pricing record.
            modSmartOffice.Poruka(MLString.ml_string(5013, "GREŠKA KALKULACIJE !") & vbCrLf & pogreska.Message)
            ZadnjaKalkulacija = False
            Exit Function
        End Try

    End Function


    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown

        ' Enter on the date field moves on like the other fields.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If

    End Sub


End Class
